Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

<CollectionDefinition("RateTablePages", DisableParallelization:=True)>
Public Class RateTablePagesCollection
End Class

<Collection("RateTablePages")>
Public Class RateTablePagesTests

    Private Shared Function Run(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Answers OK to each prompt and closes each message the code shows, keeping its text.</summary>
    Private Shared Function AnswerDialogs(seen As List(Of String)) As Timer
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If TypeOf f Is App.Dialogs.DraggableForm Then seen.Add(CType(f, App.Dialogs.DraggableForm).Label1.Text)
                                       If TypeOf f Is App.Dialogs.DraggableForm OrElse TypeOf f Is App.Dialogs3.PromptForm Then f.DialogResult = DialogResult.OK
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    Private Shared Sub WaitForWorkers(ParamArray workers() As System.ComponentModel.BackgroundWorker)
        Dim idle As Integer = 0
        Dim limit As Date = Now.AddSeconds(10)
        While idle < 50 AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
            idle = If(workers.Any(Function(w) w.IsBusy), 0, idle + 1)
        End While
    End Sub

    <Fact>
    Public Sub Forms6GridRowFillsTheEntryFields()
        Dim form As New App.Forms6.MainForm()
        Dim handle As IntPtr = form.Handle
        Dim table As New DataTable()
        For Each column As String In {"id", "label", "ratio", "scale", "title", "source"}
            table.Columns.Add(column)
        Next
        table.Rows.Add("7", "north", "1.5", "3", "12418", "east")
        Run(form, "LoadDataTable", table, EventArgs.Empty)
        form.DataGridView1.CurrentCell = form.DataGridView1.Rows(0).Cells(1)
        Run(form, "GridCellMouseDown", form.DataGridView1, Nothing)
        Assert.Equal("1", form.Label4.Text)
        Assert.Equal("north", form.TextBox1.Text)
        Assert.Equal("1.5", form.TextBox3.Text)
        Assert.Equal("east", form.ComboBox2.Text)
    End Sub

    <Fact>
    Public Sub Forms6NumberBoxesTakeDigitsOnly()
        Dim form As New App.Forms6.MainForm()
        Dim letter As New KeyPressEventArgs("x"c)
        Dim digit As New KeyPressEventArgs("7"c)
        Run(form, "HandleFilterKeyPress", form.TextBox3, letter)
        Run(form, "HandleEditKeyPress", form.TextBox4, digit)
        Assert.True(letter.Handled)
        Assert.False(digit.Handled)
    End Sub

    <Fact>
    Public Sub Forms6AddEndsAtTheDatabaseAnswerToItsHiddenStatement()
        TestDatabase.Open()
        Dim form As New App.Forms6.MainForm()
        form.TextBox1.Text = "north"
        Dim failure As Exception = Assert.Throws(Of TargetInvocationException)(Sub() Run(form, "HandleDeleteClick", form.Button5, EventArgs.Empty))
        Assert.IsType(Of MySqlException)(failure.InnerException)
    End Sub

    <Fact>
    Public Sub App2RowsAreAddedUpdatedAndDeleted()
        Dim connection As MySqlConnection = TestDatabase.Open()
        TestDatabase.CreateTable(connection, "calibrator")
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim form As New App2.MainForm()
        form.Show()
        Dim workers = {form.BackgroundWorker1, form.BackgroundWorker2, form.BackgroundWorker3, form.BackgroundWorker4}
        WaitForWorkers(workers)
        Dim messages As New List(Of String)
        Using AnswerDialogs(messages)
            form.TextBox1.Text = "north"
            For Each title As String In {"a", "b", "c"}
                form.ComboBox1.Text = title
                form.TextBox3.Text = "2"
                Run(form, "OnSaveClicked", form.Button2, EventArgs.Empty)
                WaitForWorkers(workers)
            Next
            Run(form, "OnSaveClicked", form.Button2, EventArgs.Empty)
            WaitForWorkers(workers)
            Assert.Equal(3, form.DataGridView1.Rows.Count)
            Assert.Equal({"north"}, form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            form.DataGridView1.CurrentCell = form.DataGridView1.Rows(1).Cells(1)
            Run(form, "OnGridMouseDown", form.DataGridView1, Nothing)
            form.TextBox5.Text = "9"
            Run(form, "ProcessPendingEdits", form.Button3, EventArgs.Empty)
            WaitForWorkers(workers)
            form.ComboBox1.Text = "a"
            Run(form, "OnLoadClicked", form.Button4, EventArgs.Empty)
            WaitForWorkers(workers)
        End Using
        Assert.Equal({"34840", "34840", "34840", "47896", "27674", "25600"}, messages.ToArray())
        Assert.Equal(2, form.DataGridView1.Rows.Count)
        Assert.Equal("9", CStr(New MySqlCommand("SELECT weight FROM calibrator WHERE title = 'b'", connection).ExecuteScalar()))
        Dim rows(0) As Calibration.Calibrator
        Assert.True(ce.ValueReader.ReadShiZhong(rows, "north"))
        Assert.Equal(9.0, rows.Single(Function(r) r.Title = "b").Weight)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub App2SheetWithAnotherHeaderIsRefused()
        Dim form As New App2.MainForm()
        Dim handle As IntPtr = form.Handle
        Dim sheet As New DataTable()
        For Each header As String In {"10892", "47764", "10864", "47790", "47778", "47824"}
            sheet.Columns.Add(header)
        Next
        form.DataGridView1.DataSource = sheet
        Assert.True(CBool(Run(form, "ValidateInputs")))
        sheet.Columns(5).ColumnName = "weight"
        form.DataGridView1.DataSource = Nothing
        form.DataGridView1.DataSource = sheet
        Assert.False(CBool(Run(form, "ValidateInputs")))
    End Sub

    <Fact>
    Public Sub EntryFormRefusesAnEmptyName()
        Dim form As New DataEntryForms.EntryForm()
        Dim messages As New List(Of String)
        Using AnswerDialogs(messages)
                Run(form, "Button1_Click", form.Button1, EventArgs.Empty)
        End Using
        Assert.Equal({"23724"}, messages.ToArray())
        Assert.NotEqual(DialogResult.OK, form.DialogResult)
    End Sub
End Class
