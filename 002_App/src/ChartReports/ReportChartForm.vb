' Plays back fifteen days of figures on a dashboard chart, one day at a time, and sends its
' buttons and labels to other modules. Load fills three series with fifteen placeholder points and
' starts a 200 ms timer. Each tick advances the shared tick counter and starts the background
' worker, which queries one day's range. The worker's completion handler appends that day's three
' values and re-arms the timer. The three handlers share the tick counter, the base pickers and
' workData.
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports Localization3

Namespace ChartReports
Partial Class ReportChartForm

    ''' <summary>
    ''' Starts at 8 so the first tick makes it 9, which clears the placeholders; values 9 to 23 give
    ''' day offsets -14 to 0, and 24 ends the cycle.
    ''' </summary>
    Private tick As Long = 8
    ''' <summary>
    ''' Written by DoWork on the worker thread and read by RunWorkerCompleted; if the query throws,
    ''' the previous record stays here.
    ''' </summary>
    Private workData As Object = New z.ChartDataRecord
    ''' <summary>
    ''' Start and end moments of the base day; every queried range shifts both by the same number of
    ''' days.
    ''' </summary>
    Private BegTime As Object = New DateTimePicker
    Private EndTime As Object = New DateTimePicker

    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Every close request is cancelled, so the normal close path never closes this form.
    ''' </summary>
    Private Sub ReportChartForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
    End Sub


    Private Sub ReportChartForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        Chart2.Series(CStr(ResourceLookup.GetString(12418))).Points.Clear()
        Chart2.Series(CStr(ResourceLookup.GetString(24396))).Points.Clear()
        Chart2.Series(CStr(ResourceLookup.GetString(70686))).Points.Clear()
        ' Fifteen placeholders per series match the fifteen days the timer later loads; only the
        ' first series gets axis labels.
        For index As Integer = 1 To 15
            Chart2.Series(CStr(ResourceLookup.GetString(12418))).Points.Add(1)
            Chart2.Series(CStr(ResourceLookup.GetString(24396))).Points.Add(2)
            Chart2.Series(CStr(ResourceLookup.GetString(70686))).Points.Add(3)
            Chart2.Series(CStr(ResourceLookup.GetString(12418))).Points(Chart2.Series(CStr(ResourceLookup.GetString(12418))).Points.Count - 1).AxisLabel = index.ToString() & CStr(ResourceLookup.GetString(70966))
        Next
        ' The working date is formatted with a resource pattern and parsed back, then resource
        ' suffixes are appended to set the base day's start and end.
        Dim baseDate As DateTime = CDate(Format(Application2.AppState.WorkingDate, CStr(ResourceLookup.GetString(25520))))
        CType(BegTime, DateTimePicker).Value = CDate(CStr(baseDate) & CStr(ResourceLookup.GetString(26108)))
        CType(EndTime, DateTimePicker).Value = CDate(CStr(baseDate) & CStr(ResourceLookup.GetString(26130)))
        Me.UpdateTimer.Enabled = True
        Me.UpdateTimer.Interval = 200
    End Sub

    Private Sub PngButtonLableLong1_Click(sender As Object, e As EventArgs) Handles PngButtonLableLong1.Click
        My.Forms.快递出账易综合版.ShowModuleA()
    End Sub

    Private Sub PngButtonLableLong2_Click(sender As Object, e As EventArgs) Handles PngButtonLableLong2.Click
        My.Forms.快递出账易综合版.ShowModuleB()
    End Sub

    Private Sub PngButtonLableLong3_Click(sender As Object, e As EventArgs) Handles PngButtonLableLong3.Click
        My.Forms.快递出账易综合版.ShowModuleC()
    End Sub

    Private Sub PngButtonLableLong5_Click(sender As Object, e As EventArgs) Handles PngButtonLableLong5.Click
        My.Forms.快递出账易综合版.ShowModuleJ()
    End Sub

    Private Sub Label_MouseEnter(sender As Object, e As EventArgs) Handles Label5.MouseEnter, Label11.MouseEnter, Label10.MouseEnter, Label9.MouseEnter, Label8.MouseEnter, Label6.MouseEnter, Label4.MouseEnter
        ' Sets a property, named by a resource string, on the label that raised the event to
        ' near-white; MouseLeave restores full white.
        CallByName(sender, CStr(ResourceLookup.GetString(70972)), CallType.Let, Color.FromArgb(252, 252, 252))
    End Sub

    Private Sub Label_MouseLeave(sender As Object, e As EventArgs) Handles Label5.MouseLeave, Label11.MouseLeave, Label10.MouseLeave, Label9.MouseLeave, Label8.MouseLeave, Label6.MouseLeave, Label4.MouseLeave
        CallByName(sender, CStr(ResourceLookup.GetString(70972)), CallType.Let, Color.FromArgb(255, 255, 255))
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        My.Forms.快递出账易综合版.ShowModuleD()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        My.Forms.快递出账易综合版.ShowModuleE()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        ' The editor is shown modally and disposed once it closes.
        Dim editor As New Editor.MainForm()
        editor.ShowDialog()
        editor.Dispose()
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        My.Forms.快递出账易综合版.ShowModuleF()
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        My.Forms.快递出账易综合版.ShowModuleG()
    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click
        My.Forms.快递出账易综合版.ShowModuleH()
    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click
        My.Forms.快递出账易综合版.ShowModuleI()
    End Sub

    Private Sub Worker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Worker.DoWork

        Dim BegPicker As DateTimePicker
        Dim EndPicker As DateTimePicker
        BegPicker = New DateTimePicker
        ' The offset is tick - 23, so tick 9 gives -14 days and tick 23 gives 0; fresh pickers
        ' keep the shared base pickers unchanged.
        BegPicker.Value = CType(BegTime, DateTimePicker).Value.AddDays(-14 + tick - 9)
        EndPicker = New DateTimePicker
        EndPicker.Value = CType(EndTime, DateTimePicker).Value.AddDays(-14 + tick - 9)
        workData = DataAccess.DbQueries.LoadLookupPair(BegPicker, EndPicker)

    End Sub

    Private Sub Worker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Worker.RunWorkerCompleted

        Dim dayPicker As New DateTimePicker
        ' Repeats DoWork's day offset for the axis label; tick has not moved, because the timer
        ' stays off while the worker runs.
        dayPicker.Value = CType(BegTime, DateTimePicker).Value.AddDays(-14 + tick - 9)
        '将值添加到图表
        Chart2.Series(CStr(ResourceLookup.GetString(12418))).Points.Add(CType(workData, z.ChartDataRecord).CurrentValue).IsEmpty = e.Error IsNot Nothing
        ' A failed query still appends a point to every series, which keeps the days aligned, but
        ' marks it empty so it draws as a gap.
        Chart2.Series(CStr(ResourceLookup.GetString(24396))).Points.Add(CType(workData, z.ChartDataRecord).PreviousValue).IsEmpty = e.Error IsNot Nothing
        Chart2.Series(CStr(ResourceLookup.GetString(70686))).Points.Add(CType(workData, z.ChartDataRecord).AverageValue).IsEmpty = e.Error IsNot Nothing
        Chart2.Series(CStr(ResourceLookup.GetString(12418))).Points(Chart2.Series(CStr(ResourceLookup.GetString(12418))).Points.Count - 1).AxisLabel = dayPicker.Value.Day.ToString() & CStr(ResourceLookup.GetString(70966))
        ' Re-arming the timer only here means the next day is loaded only after this one finishes.
        Me.UpdateTimer.Enabled = True
        Me.UpdateTimer.Interval = 200
    End Sub

    Private Sub UpdateTimer_Tick(sender As Object, e As EventArgs) Handles UpdateTimer.Tick
        ' Disabled first, so no further tick fires until the worker's completion re-enables the
        ' timer.
        Me.UpdateTimer.Enabled = False
        tick = tick + 1
        If tick = 9 Then
            Chart2.Series(CStr(ResourceLookup.GetString(12418))).Points.Clear()
            Chart2.Series(CStr(ResourceLookup.GetString(24396))).Points.Clear()
            Chart2.Series(CStr(ResourceLookup.GetString(70686))).Points.Clear()
        End If
        ' From 24 on the timer is left off, which ends the cycle after fifteen loads.
        If tick >= 24 Then
            Exit Sub
        End If
        Me.Worker.WorkerReportsProgress = True
        Me.Worker.WorkerSupportsCancellation = True
        ' If the worker is busy, the timer simply stays off until the completion handler re-arms
        ' it.
        If Not Me.Worker.IsBusy Then
            Me.Worker.RunWorkerAsync()
        End If

    End Sub
End Class
End Namespace
