Imports System.Reflection
Imports System.ComponentModel
Imports System.Linq
Imports System.Windows.Forms
Imports Reports2

Public Class ChartReportsTests

    Private Shared Function Run(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Try
            Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic).Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Private Shared Function Field(ByVal target As Object, ByVal name As String) As FieldInfo
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
    End Function

    <Fact>
    Public Sub DashboardDrawsFifteenPlaceholderDaysThenStopsAtTheHiddenDateFormat()
        Using form As New ChartReports.ReportChartForm()
            Assert.Throws(Of InvalidCastException)(Sub() Run(form, "ReportChartForm_Load", form, EventArgs.Empty))
            Dim first = form.Chart2.Series("12418").Points
            Assert.Equal(15, first.Count)
            Assert.Equal(3.0, form.Chart2.Series("70686").Points(14).YValue)
            Assert.Equal("1570966", first(14).AxisLabel)
            Assert.False(form.UpdateTimer.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DashboardWorkerAddsTheDaysFiguresTheDatabaseAnswered()
        TestDatabase.Open()
        Using form As New ChartReports.ReportChartForm()
            Run(form, "Worker_DoWork", form.Worker, New DoWorkEventArgs(Nothing))
            Run(form, "Worker_RunWorkerCompleted", form.Worker, New RunWorkerCompletedEventArgs(Nothing, Nothing, False))
            For Each name As String In {"12418", "24396", "70686"}
                Assert.Equal(0.0, form.Chart2.Series(name).Points.Single().YValue)
            Next
            Assert.Equal(DateTime.Now.AddDays(-15).Day & "70966", form.Chart2.Series("12418").Points(0).AxisLabel)
            Assert.True(form.UpdateTimer.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MapReportRanksRegionsAgainByTheMeasureChosen()
        Using form As New ReportForm()
            Assert.Throws(Of InvalidCastException)(Sub() Run(form, "ReportForm_Load", form, EventArgs.Empty))
            Run(form, "LoadHelper")
            Field(form, "panelGraphics").SetValue(form, form.Panel2.CreateGraphics())
            Dim rows(3) As ReportForm.ReportRow
            For i As Integer = 1 To 3
                rows(i).Title = CStr(i)
                rows(i).Quantity = i
                rows(i).Total = 4 - i
            Next
            Field(form, "rows").SetValue(form, rows)
            form.RadioButton3.PerformClick()
            Assert.False(form.RadioButton1.Checked)
            Run(form, "Button1_Click", form.Button1, EventArgs.Empty)
            Assert.Equal({"", "3", "2", "1"}, DirectCast(Field(form, "rows").GetValue(form), ReportForm.ReportRow()).Select(Function(r) If(r.Title, "")).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub MapReportWorkerTotalsThirtyTwoRegionsAndShadesByShare()
        TestDatabase.Open()
        Using form As New ReportForm()
            Run(form, "LoadHelper")
            ' An earlier run's larger figures do not stay as the maxima of this one.
            Field(form, "maxima").SetValue(form, New Samples.SampleStats With {.High = 9, .Index = 9, .Low = 9})
            Run(form, "BackgroundWorker1_DoWork", form.BackgroundWorker1, New DoWorkEventArgs(Nothing))
            Assert.Equal(0.0, DirectCast(Field(form, "maxima").GetValue(form), Samples.SampleStats).High)
            Assert.Equal(33, DirectCast(Field(form, "rows").GetValue(form), Array).Length)
            Assert.Equal(0.0, Run(form, "GetRecordRatio", 5L))
            Dim tile As New Drawing.Bitmap(2, 2, Drawing.Imaging.PixelFormat.Format32bppArgb)
            tile.SetPixel(0, 0, Drawing.Color.FromArgb(200, 0, 144, 111))
            Assert.Equal(50, DirectCast(Run(form, "ScaleRecordImage", tile, 0.25), Drawing.Bitmap).GetPixel(0, 0).A)
            Assert.Null(Run(form, "ScaleRecordImage", tile, 1.5))
        End Using
    End Sub
End Class
