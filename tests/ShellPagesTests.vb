Imports System.Reflection
Imports System.Windows.Forms

Public Class ShellPagesTests

    Private Shared Function Run(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, args.Select(Function(a) a.GetType()).ToArray(), Nothing).Invoke(target, args)
    End Function

    ''' <summary>Answers OK to each dialog the code shows, keeping the text of its messages.</summary>
    Private Shared Function AnswerDialogs(seen As List(Of String)) As Timer
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If TypeOf f Is App.Dialogs.DraggableForm Then seen.Add(CType(f, App.Dialogs.DraggableForm).Label1.Text)
                                       If f.Modal Then f.DialogResult = DialogResult.OK
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    Private Shared Function NumberRanges(first As String, last As String) As App.Forms8.MainForm
        Dim form As New App.Forms8.MainForm()
        form.ComboBox1.Items.Add("SF")
        form.ComboBox1.Text = "SF"
        form.TextBox1.Text = first
        form.TextBox2.Text = last
        Return form
    End Function

    <Fact>
    Public Sub NumbersOfDifferentLengthsAreRefused()
        Dim form As App.Forms8.MainForm = NumberRanges("A0001", "A00020")
        Dim messages As New List(Of String)
        Using AnswerDialogs(messages)
            Run(form, "OnGenerateClicked", form._runButton, EventArgs.Empty)
        End Using
        Assert.Equal({"70078"}, messages.ToArray())
    End Sub

    <Fact>
    Public Sub MissingLastNumberIsRefusedBeforeTheLengthCheck()
        Dim form As App.Forms8.MainForm = NumberRanges("A0001", " ")
        Dim messages As New List(Of String)
        Using AnswerDialogs(messages)
            Run(form, "OnGenerateClicked", form._runButton, EventArgs.Empty)
        End Using
        Assert.Equal({"70224"}, messages.ToArray())
    End Sub

    <Fact>
    Public Sub GeneratingARangeEndsAtTheHiddenDatePattern()
        Dim form As App.Forms8.MainForm = NumberRanges("A0001", "A0020")
        Dim failure As Exception = Assert.Throws(Of TargetInvocationException)(Sub() Run(form, "OnGenerateClicked", form._runButton, EventArgs.Empty))
        Assert.IsType(Of InvalidCastException)(failure.InnerException)
        Assert.Contains("16046", failure.InnerException.Message)
    End Sub

    <Fact>
    Public Sub CancellingTheUnknownCategoryQuestionStopsTheRange()
        Dim form As App.Forms8.MainForm = NumberRanges("A0001", "A0020")
        form.ComboBox1.Text = "YT"
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub() Application.OpenForms.OfType(Of App.Dialogs3.PromptForm)().ToList().ForEach(Sub(f) CType(f.CancelButton, Button).PerformClick())
        timer.Start()
        Run(form, "OnGenerateClicked", form._runButton, EventArgs.Empty)
        timer.Dispose()
        Assert.False(App.Forms8.MainForm.GetMyProgress1(form).Visible)
    End Sub

    Private Shared Function Waybills(ParamArray headers() As String) As App.Ui5.MainForm
        Dim form As New App.Ui5.MainForm()
        Dim handle As IntPtr = form.Handle
        Dim sheet As New DataTable()
        For Each header As String In headers
            sheet.Columns.Add(header)
        Next
        sheet.Rows.Add("2024-05-01", "A0001", "A0020", "SF")
        sheet.Rows.Add("2024-05-02", "B100", "B199", "YT")
        form.DataGridView1.DataSource = sheet
        GetType(App.Ui5.MainForm).GetField("_isDirty", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, True)
        Return form
    End Function

    <Fact>
    Public Sub ExcelImportEndsAtTheHiddenExtensionAndSavingAtTheHiddenDatePattern()
        Dim form As App.Ui5.MainForm = Waybills("date", "10424", "10470", "70476")
        Assert.False(App.Ui5.MainForm.AreValuesEqual(New DataGridView(), IO.Path.Combine(IO.Path.GetTempPath(), "ranges.xlsx")))
        Assert.True(CBool(Run(form, "TryCheckPrerequisites")))
        Dim failure As Exception = Assert.Throws(Of TargetInvocationException)(Sub() Run(form, "SaveRecord", form.Button4, EventArgs.Empty))
        Assert.Contains("16046", failure.InnerException.Message)
    End Sub

    <Fact>
    Public Sub WaybillsWithOtherHeadersAreNotSaved()
        Dim form As App.Ui5.MainForm = Waybills("date", "first", "last", "carrier")
        Dim messages As New List(Of String)
        Using AnswerDialogs(messages)
            Run(form, "SaveRecord", form.Button4, EventArgs.Empty)
        End Using
        Assert.Equal({"26634"}, messages.ToArray())
    End Sub

    <Fact>
    Public Sub FreeQueryEndsAtTheDatabaseAnswerAndBindsTheEmptyResult()
        TestDatabase.Open()
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim form As New QueryGrid.QueryGridForm()
        form.Show()
        form.TextBox1.Text = "A0001"
        Dim enter As New KeyPressEventArgs(ChrW(13))
        Using AnswerDialogs(New List(Of String))
            Run(form, "TextBox1_KeyPress", form.TextBox1, enter)
            Assert.True(enter.Handled)
            Dim limit As Date = Now.AddSeconds(10)
            While (form.BackgroundWorker1.IsBusy OrElse form.MyProgress1.Visible) AndAlso Now < limit
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        End Using
        Assert.False(form.MyProgress1.Visible)
        Assert.IsType(Of DataTable)(form.DataGridView1.DataSource)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub PreviewTileAddsItsPageOnceAndSelectsItAgain()
        Dim strip As New Shell.MainForm()
        strip.RunPreview()
        Dim page As i.DialogData = strip.PreviewResult
        Dim pages As TabControl = page.Tab.Parent
        pages.TabPages.Add(New TabPage())
        Dim count As Integer = pages.TabCount
        pages.SelectedIndex = count - 1
        strip.RunPreview()
        Assert.Equal(count, pages.TabCount)
        Assert.Same(page.Tab, pages.SelectedTab)
        pages.FindForm().Dispose()
    End Sub
End Class
