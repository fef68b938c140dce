Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Windows.Forms
Imports App.DataEntry

Public Class DataEntryTests

    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>The form past its record field, whose initializer ends at the hidden date format: the Form part and InitializeComponent only.</summary>
    Private Shared Function Made() As ReportForm
        Dim form = CType(FormatterServices.GetUninitializedObject(GetType(ReportForm)), ReportForm)
        GetType(Form).GetConstructor(Type.EmptyTypes).Invoke(form, Nothing)
        GetType(ReportForm).GetMethod("InitializeComponent", Flags).Invoke(form, Nothing)
        Return form
    End Function

    Private Shared Sub Run(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object())
        GetType(ReportForm).GetMethod(name, Flags).Invoke(target, args)
    End Sub

    <Fact>
    Public Sub OpeningTheTotalsReportEndsAtTheHiddenDateFormatOfItsRecord()
        Dim thrown = Assert.Throws(Of InvalidCastException)(Function() New ReportForm())
        Assert.Contains("16046", thrown.Message)
    End Sub

    <Fact>
    Public Sub PerKeyTotalsListEveryKeyAndEndAtTheHiddenSql()
        Using connection = TestDatabase.Open(), form = Made()
            GetType(ReportForm).GetField("_hasPendingRows", Flags).SetValue(form, True)
            GetType(ReportForm).GetField("_items", Flags).SetValue(form, New String() {"A1", "B2"})
            Run(form, "PopulateListView", form, Nothing)
            Assert.Equal(2, form.ListView1.Items.Count)
            Assert.Equal("B2", form.ListView1.Items(1).Text)
            Assert.Equal("0", form.ListView1.Items(1).SubItems(4).Text)
            Assert.Equal("0", form.Label10.Text)
            ' Closed, so the workers that the clicks start end at once and never share it with this thread.
            connection.Close()
            Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
            Dim handle As IntPtr = form.Handle
            Run(form, "HandleLoadClick", form.Button2, EventArgs.Empty)
            Run(form, "HandleLoadClick", form.Button2, EventArgs.Empty)
            Do While form.LoadWorker.IsBusy
                Application.DoEvents()
            Loop
            ' An export click that lands while the range list is being filled does not cut the fill short.
            GetType(ReportForm).GetField("_hasPendingRows", Flags).SetValue(form, True)
            GetType(ReportForm).GetField("_items", Flags).SetValue(form, New String() {"A1", "B2"})
            form.BeginInvoke(New MethodInvoker(Sub() Run(form, "HandleExportClick", form.Button1, EventArgs.Empty)))
            Run(form, "HandleWorkerCompleted", form, Nothing)
            Assert.Equal("B2", form.ListView1.Items(form.ListView1.Items.Count - 1).Text)
            Do While form.IndexWorker.IsBusy
                Application.DoEvents()
            Loop
        End Using
    End Sub

    <Fact>
    Public Sub ClickingAGridRowSelectsItAndItsRecordEndsAtTheHiddenDateFormat()
        Using form = Made()
            Dim table As New DataTable()
            For column = 0 To 17
                table.Columns.Add("c" & column)
            Next
            table.Rows.Add("7", "K1", "2.5", "1", "3", "note")
            RemoveHandler form.Load, CType([Delegate].CreateDelegate(GetType(EventHandler), form, "HandleFormLoad"), EventHandler)
            form.Show()
            form.DataGridView1.DataSource = table
            GetType(ReportForm).GetField("_isCanceled", Flags).SetValue(form, True)
            Run(form, "SelectGridCell", form.DataGridView1, New DataGridViewCellMouseEventArgs(1, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            Assert.True(form.DataGridView1.Rows(0).Selected)
            Assert.Equal("", form.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NumberFieldsTakeDigitsAndBackspaceOnly()
        Using form = Made()
            For Each key In {"a"c, "-"c, "5"c, ChrW(8)}
                Dim e As New KeyPressEventArgs(key)
                Run(form, "FilterListKeyPress", form.TextBox3, e)
                Assert.Equal(Not (Char.IsDigit(key) OrElse key = ChrW(8)), e.Handled)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SearchStartsNothingOnABlankKey()
        Using form = Made()
            form.TextBox2.Text = "  "
            Dim e As New KeyPressEventArgs(ChrW(13))
            Run(form, "FilterTextKeyPress", form.TextBox2, e)
            Assert.True(e.Handled)
            Assert.True(form.TextBox2.Enabled)
            Assert.False(form.ScanWorker.IsBusy)
        End Using
    End Sub
End Class
