' A report form that lays out 32 numbered regions as an 8 by 4 grid of tiles and loads one record
' per region on a background worker for the range set by the two date pickers. The worker sums
' each field into totals, keeps the largest value of each field in maxima, and inserts every
' region into rows in sorted order. Drawing first repaints the panel with plain gray tiles, then
' overlays each region's green tile. The overlay's opacity is that region's value divided by the
' field maximum, and a ranked list sits to the right of the grid. The radio buttons pick the field
' used for sorting, opacity and the list, and Button1 re-sorts and redraws after a change.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Layout
Imports Localization3
Imports ReaderQueries
Imports Samples

Namespace Reports2
Partial Class ReportForm
    ''' <summary>
    ''' Slots 1 to 32 hold one region each; slot 0 is never filled or drawn.
    ''' </summary>
    Private iniT(32) As LayoutState
    Private panelGraphics As Graphics
    ''' <summary>
    ''' Sums over all regions of each loaded field, shown in the labels once the worker finishes.
    ''' </summary>
    Private totals As New SampleStats
    ''' <summary>
    ''' Largest value of each field across regions, used as the denominator that turns a region's
    ''' value into an opacity.
    ''' </summary>
    Private maxima As New SampleStats
    ''' <summary>
    ''' Slot 0 is a placeholder left by ReDim rows(0); real rows start at 1 and are kept in
    ''' ascending order of the selected field.
    ''' </summary>
    Private rows() As ReportRow

    ''' <summary>
    ''' InsertRecord fills Quantity from the record's Index, Total from its High and Average from
    ''' its Low.
    ''' </summary>
    Friend Structure ReportRow
        Public Title As String
        Public Quantity As Long
        Public Total As Double
        Public Average As Double
    End Structure

    ''' <summary>
    ''' Handlers added in Load are removed here; otherwise the application-wide event source would
    ''' keep a reference to this form and keep calling it after it closes.
    ''' </summary>
    Private Sub ReportForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CType(My.Forms.快递出账易综合版._extraValue, Cashier.MainForm).SettingsLoaded = False
        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf OnProgress
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf OnMessage
    End Sub

    Private Sub ReportForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf OnProgress
        RefreshProgress()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf OnMessage
        RefreshMessage()
        ReDim rows(0)
        ' Formats the picker value with a pattern from the resource table and parses it back,
        ' keeping only what that pattern keeps. The two pickers then get that date with different
        ' suffixes from the resource table appended.
        Dim today As Date = CDate(Format(DateTimePicker2.Value, ResourceLookup.GetString(25520)))
        DateTimePicker2.Value = CDate(today & ResourceLookup.GetString(26108))
        DateTimePicker1.Value = CDate(today & ResourceLookup.GetString(26130))
        ' Drawing goes through this panel surface rather than a Paint handler's Graphics, so
        ' nothing drawn persists; each redraw must start from DrawItems.
        panelGraphics = Panel2.CreateGraphics()
        ' Tiles must exist before DrawItems reads their images and positions.
        LoadHelper()
        DrawItems()
    End Sub

    Private Sub OnProgress(ByVal value As Integer)
        RefreshProgress()
    End Sub

    Private Sub RefreshProgress()
    End Sub

    Private Sub RefreshMessage()
    End Sub

    Private Sub OnMessage(ByVal message As String)
        RefreshMessage()
    End Sub

    ''' <summary>
    ''' Refresh repaints Panel2 and clears everything drawn earlier, which is why DrawReport always
    ''' runs after this.
    ''' </summary>
    Private Sub DrawItems()
        Panel2.Refresh()
        For i As Integer = 1 To 32
            ' Layout coordinates are divided by 4.2 to fit the panel; a 336 by 420 tile becomes 80
            ' by 100, the size of the tile bitmaps.
            panelGraphics.DrawImage(iniT(i).FirstValue, iniT(i).Origin.X / 4.2F, iniT(i).Origin.Y / 4.2F, iniT(i).Dimensions.Width / 4.2F, iniT(i).Dimensions.Height / 4.2F)
        Next
    End Sub

    Private Sub LoadHelper()
        For i As Integer = 1 To 32
            iniT(i) = New LayoutState
            iniT(i).ThirdValue = CStr(i)
            ' Eight tiles per row with a 357 pitch across and 462 down; for i = 10, column 1 and
            ' row 1 give origin (399, 504), drawn at (95, 120).
            iniT(i).Origin = New Point(42 + ((i - 1) Mod 8) * 357, 42 + ((i - 1) \ 8) * 462)
            iniT(i).Dimensions = New Size(336, 420)
            ' FirstValue is the plain gray tile for the empty grid; SecondValue is the green tile
            ' faded by the region's ratio in DrawReport.
            iniT(i).FirstValue = TileImage(Color.Gainsboro)
            iniT(i).SecondValue = TileImage(Color.FromArgb(0, 144, 111))
        Next
    End Sub

    ''' <summary>
    ''' Fills an 80 by 100 bitmap with one color and outlines it in white so neighboring tiles stay
    ''' visually separate.
    ''' </summary>
    Private Shared Function TileImage(ByVal fill As Color) As Bitmap
        Dim image As New Bitmap(80, 100, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(image)
            g.Clear(fill)
            g.DrawRectangle(Pens.White, 0, 0, 79, 99)
        End Using
        Return image
    End Function

    ''' <summary>
    ''' Draws the faded green tiles first, then all region numbers on top, so no label is hidden by
    ''' a later tile.
    ''' </summary>
    Private Sub DrawReport()
        Dim font As New Font(ResourceLookup.GetString(5214), 10.0F)
        Dim brush As Brush = New SolidBrush(Color.Black)
        For i As Integer = 1 To 32
            ' ScaleRecordImage returns a new bitmap, so Using disposes each faded copy once drawn
            ' and SecondValue itself is left unchanged.
            Using scaled As Bitmap = ScaleRecordImage(iniT(i).SecondValue, GetRecordRatio(i))
                panelGraphics.DrawImage(scaled, iniT(i).Origin.X / 4.2F, iniT(i).Origin.Y / 4.2F, iniT(i).Dimensions.Width / 4.2F, iniT(i).Dimensions.Height / 4.2F)
            End Using
        Next
        For i As Integer = 1 To 32
            ' The number is placed at the tile's center in layout units, then scaled by the same
            ' 4.2 factor as the tile.
            panelGraphics.DrawString(iniT(i).ThirdValue, font, brush, New Point(CInt((iniT(i).Origin.X + iniT(i).Dimensions.Width / 2) / 4.2F), CInt((iniT(i).Origin.Y + iniT(i).Dimensions.Height / 2) / 4.2F)))
        Next
        Dim line As Long = 0
        ' Rows are stored ascending, so walking from the top index down lists the largest value
        ' first, one line per region.
        For j As Integer = UBound(rows) To 1 Step -1
            line += 1
            If RadioButton1.Checked Then
                ' x = 714 sits just right of the grid, whose last column ends at 2877 / 4.2, about
                ' 685; lines step 15 down from y = 25.
                panelGraphics.DrawString(rows(j).Title & ResourceLookup.GetString(36398) & rows(j).Quantity.ToString(), font, brush, New Point(714, CInt(10 + line * 15)))
            ElseIf RadioButton2.Checked Then
                panelGraphics.DrawString(rows(j).Title & ResourceLookup.GetString(36398) & rows(j).Average.ToString(), font, brush, New Point(714, CInt(10 + line * 15)))
            Else
                panelGraphics.DrawString(rows(j).Title & ResourceLookup.GetString(36398) & rows(j).Total.ToString(), font, brush, New Point(714, CInt(10 + line * 15)))
            End If
        Next
        font.Dispose()
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Gives a region's value over the maximum of the same field, so non-negative values land in 0
    ''' to 1. A zero maximum, or no radio button checked, yields 0 instead of dividing by zero.
    ''' </summary>
    Private Function GetRecordRatio(ByVal index As Long) As Double
        Dim ratio As Double
        If RadioButton1.Checked Then
            If maxima.Index = 0 Then
                ratio = 0
            Else
                ratio = iniT(index).Serial / maxima.Index
            End If
        ElseIf RadioButton2.Checked Then
            If maxima.Low = 0 Then
                ratio = 0
            Else
                ratio = iniT(index).Ratio / maxima.Low
            End If
        ElseIf RadioButton3.Checked Then
            If maxima.High = 0 Then
                ratio = 0
            Else
                ratio = iniT(index).Scale / maxima.High
            End If
        Else
            ratio = 0
        End If
        Return ratio
    End Function

    ''' <summary>
    ''' Re-sorts the rows already loaded by the currently selected field and redraws without loading
    ''' records again.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ComputeTotals()
        DrawItems()
        DrawReport()
    End Sub

    Private Sub ReportForm_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' The worker fills rows and the regions on its own thread; its completion draws them.
        If BackgroundWorker1.IsBusy Then Return
        DrawItems()
        DrawReport()
    End Sub

    ''' <summary>
    ''' A second click while the worker is running leaves the current run alone and starts nothing.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            MyProgress1.Value = 0
            MyProgress1.Text = ResourceLookup.GetString(26188)
            MyProgress1.Refresh()
            MyProgress1.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Totals and maxima restart on each run, and rows drop back to the placeholder so regions
        ' are not listed twice.
        totals.High = 0
        totals.Index = 0
        totals.Low = 0
        maxima = New SampleStats
        ReDim rows(0)
        For i As Integer = 1 To 32
            Dim record As New SampleStats
            ' Each field is stored on its tile for GetRecordRatio and added into totals.
            record = RecordLoader.LoadRecord(iniT(i).ThirdValue, DateTimePicker2, DateTimePicker1)
            iniT(i).Serial = record.Index
            iniT(i).Scale = record.High
            iniT(i).Ratio = record.Low
            totals.High = totals.High + record.High
            totals.Index = totals.Index + record.Index
            totals.Low = totals.Low + record.Low
            ' Strict comparisons mean a tie keeps the value already held; only the size of the
            ' maximum matters.
            If iniT(i).Serial > maxima.Index Then
                maxima.Index = iniT(i).Serial
            End If
            If iniT(i).Scale > maxima.High Then
                maxima.High = iniT(i).Scale
            End If
            If iniT(i).Ratio > maxima.Low Then
                maxima.Low = iniT(i).Ratio
            End If
            ' Keeps rows sorted as they arrive so the list is ready when the worker completes.
            InsertRecord(iniT(i).ThirdValue, record.Index, record.High, record.Low)
        Next
    End Sub

    ''' <summary>
    ''' On failure the labels and drawing keep their previous contents and only the error message is
    ''' shown; the IsDisposed check skips the message if the form has closed meanwhile.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        MyProgress1.Visible = False
        If e.Error IsNot Nothing Then
            If Not Me.IsDisposed Then MessageBox.Show(Me, e.Error.Message)
            Return
        End If
        Label4.Text = totals.Index.ToString()
        Label5.Text = totals.Low.ToString()
        Label7.Text = totals.High.ToString()
        DrawItems()
        DrawReport()
    End Sub

    ''' <summary>
    ''' Returns a faded copy of the tile. It locks the copy as 32-bit ARGB and multiplies each
    ''' pixel's alpha byte by ratio, leaving color bytes as they are. Any exception yields Nothing
    ''' instead of a bitmap.
    ''' </summary>
    Private Function ScaleRecordImage(ByVal source As Bitmap, ByVal ratio As Double) As Bitmap
        Try
            Dim data As New BitmapData
            Dim result As New Bitmap(source)
            Dim rect As Rectangle = New Rectangle(0, 0, source.Width, source.Height)
            data = result.LockBits(rect, ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
            Dim bytes(data.Stride * data.Height) As Byte
            Marshal.Copy(data.Scan0, bytes, 0, bytes.Length - 1)
            Dim alpha As Double = 0
            ' In 32bppArgb memory each pixel is stored blue, green, red, alpha, so offset i + 3 is
            ' the alpha byte. With ratio 0.5, alpha 255 becomes 127.5, which CByte rounds to 128.
            For i As Integer = 0 To bytes.Length - 4 Step 4
                alpha = bytes(i + 3)
                alpha *= ratio
                bytes(i + 3) = CByte(alpha)
            Next
            Marshal.Copy(bytes, 0, data.Scan0, bytes.Length - 1)
            result.UnlockBits(data)
            Return result
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Bubble sort over the whole rows array by the field the radio buttons select, repeated once
    ''' per row so any starting order ends ascending. Rows need this after the selection changes
    ''' because InsertRecord sorted them by the field selected at load time.
    ''' </summary>
    Private Sub ComputeTotals()
        Dim title As String
        Dim quantity As Long
        Dim total As Double
        Dim average As Double
        ' An exception stops sorting silently, leaving rows in whatever order it had reached.
        Try
            For i As Integer = UBound(rows) To 1 Step -1
                For j As Long = UBound(rows) To 1 Step -1
                    If RadioButton1.Checked Then
                        If rows(j).Quantity < rows(j - 1).Quantity Then
                            title = rows(j).Title
                            quantity = rows(j).Quantity
                            total = rows(j).Total
                            average = rows(j).Average
                            rows(j).Title = rows(j - 1).Title
                            rows(j).Quantity = rows(j - 1).Quantity
                            rows(j).Total = rows(j - 1).Total
                            rows(j).Average = rows(j - 1).Average
                            rows(j - 1).Title = title
                            rows(j - 1).Quantity = quantity
                            rows(j - 1).Total = total
                            rows(j - 1).Average = average
                        End If
                    ElseIf RadioButton2.Checked Then
                        If rows(j).Average < rows(j - 1).Average Then
                            title = rows(j).Title
                            quantity = rows(j).Quantity
                            total = rows(j).Total
                            average = rows(j).Average
                            rows(j).Title = rows(j - 1).Title
                            rows(j).Quantity = rows(j - 1).Quantity
                            rows(j).Total = rows(j - 1).Total
                            rows(j).Average = rows(j - 1).Average
                            rows(j - 1).Title = title
                            rows(j - 1).Quantity = quantity
                            rows(j - 1).Total = total
                            rows(j - 1).Average = average
                        End If
                    Else
                        If rows(j).Total < rows(j - 1).Total Then
                            title = rows(j).Title
                            quantity = rows(j).Quantity
                            total = rows(j).Total
                            average = rows(j).Average
                            rows(j).Title = rows(j - 1).Title
                            rows(j).Quantity = rows(j - 1).Quantity
                            rows(j).Total = rows(j - 1).Total
                            rows(j).Average = rows(j - 1).Average
                            rows(j - 1).Title = title
                            rows(j - 1).Quantity = quantity
                            rows(j - 1).Total = total
                            rows(j - 1).Average = average
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Grows rows by one, puts the new row at the end and swaps it downward while it is smaller
    ''' than the row before it. Since rows were already sorted, the first non-swap ends the
    ''' insertion.
    ''' </summary>
    Private Sub InsertRecord(ByVal title As String, ByVal quantity As Long, ByVal total As Double, ByVal average As Double)
        Dim savedTitle As String
        Dim savedQuantity As Long
        Dim savedTotal As Double
        Dim savedAverage As Double
        ReDim Preserve rows(UBound(rows) + 1)
        ' An upper bound of 1 means this is the first real row after the placeholder, so there is
        ' nothing to compare against.
        If UBound(rows) <> 1 Then
            rows(UBound(rows)).Title = title
            rows(UBound(rows)).Quantity = quantity
            rows(UBound(rows)).Total = total
            rows(UBound(rows)).Average = average
            For index As Long = UBound(rows) To 1 Step -1
                If RadioButton1.Checked Then
                    If rows(index).Quantity < rows(index - 1).Quantity Then
                        savedTitle = rows(index).Title
                        savedQuantity = rows(index).Quantity
                        savedTotal = rows(index).Total
                        savedAverage = rows(index).Average
                        rows(index).Title = rows(index - 1).Title
                        rows(index).Quantity = rows(index - 1).Quantity
                        rows(index).Total = rows(index - 1).Total
                        rows(index).Average = rows(index - 1).Average
                        rows(index - 1).Title = savedTitle
                        rows(index - 1).Quantity = savedQuantity
                        rows(index - 1).Total = savedTotal
                        rows(index - 1).Average = savedAverage
                    Else
                        ' Stopping at the first row that is not larger is valid only because the
                        ' rows below are already in order.
                        Exit Sub
                    End If
                ElseIf RadioButton2.Checked Then
                    If rows(index).Average < rows(index - 1).Average Then
                        savedTitle = rows(index).Title
                        savedQuantity = rows(index).Quantity
                        savedTotal = rows(index).Total
                        savedAverage = rows(index).Average
                        rows(index).Title = rows(index - 1).Title
                        rows(index).Quantity = rows(index - 1).Quantity
                        rows(index).Total = rows(index - 1).Total
                        rows(index).Average = rows(index - 1).Average
                        rows(index - 1).Title = savedTitle
                        rows(index - 1).Quantity = savedQuantity
                        rows(index - 1).Total = savedTotal
                        rows(index - 1).Average = savedAverage
                    Else
                        Exit Sub
                    End If
                Else
                    If rows(index).Total < rows(index - 1).Total Then
                        savedTitle = rows(index).Title
                        savedQuantity = rows(index).Quantity
                        savedTotal = rows(index).Total
                        savedAverage = rows(index).Average
                        rows(index).Title = rows(index - 1).Title
                        rows(index).Quantity = rows(index - 1).Quantity
                        rows(index).Total = rows(index - 1).Total
                        rows(index).Average = rows(index - 1).Average
                        rows(index - 1).Title = savedTitle
                        rows(index - 1).Quantity = savedQuantity
                        rows(index - 1).Total = savedTotal
                        rows(index - 1).Average = savedAverage
                    Else
                        Exit Sub
                    End If
                End If
            Next
        Else
            rows(UBound(rows)).Title = title
            rows(UBound(rows)).Quantity = quantity
            rows(UBound(rows)).Total = total
            rows(UBound(rows)).Average = average
        End If
    End Sub
End Class
End Namespace
