Imports System.Reflection
Imports System.Windows.Forms
Imports Localization3

Public Class WizardPagesTests

    ''' <summary>Runs the action and closes the first dialog of type T it opens, returning what read gives of it.</summary>
    Private Shared Function TextOfNext(Of T As Form)(ByVal action As Action, ByVal read As Func(Of T, String)) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If dialog IsNot Nothing AndAlso dialog.Visible AndAlso text Is Nothing Then text = read(dialog) : dialog.Close()
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return text
    End Function

    Private Shared Sub Run(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object())
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    Private Shared Sub WaitFor(ByVal worker As System.ComponentModel.BackgroundWorker)
        Dim deadline = DateTime.Now.AddSeconds(10)
        While worker.IsBusy AndAlso DateTime.Now < deadline
            Application.DoEvents()
        End While
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub BillsAreAddedOnlyForTickedKeysAfterConfirmation()
        Using page As New App.DataImport.EditorForm()
            page.Show()
            Dim addBills As Action = Sub() Run(page, "HandleAddItem", page.ThirdActionButton, EventArgs.Empty)
            Assert.Equal(ResourceLookup.GetString(35248), TextOfNext(Of App.Dialogs.DraggableForm)(addBills, Function(box) box.Label1.Text))
            Dim row As New ListViewItem("")
            row.SubItems.Add("SF")
            row.Checked = True
            page.ListView1.Items.Add(row)
            Assert.Equal(ResourceLookup.GetString(35156), TextOfNext(Of App.Dialogs3.PromptForm)(addBills, Function(prompt) prompt.Controls(0).Text))
            Assert.False(page.TaskProgress.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub KeySearchStartsOnEnterOnlyForNonBlankText()
        Using page As New App.DataImport.EditorForm()
            page.Show()
            page.TextBox2.Text = "   "
            Dim enter As New KeyPressEventArgs(ChrW(13))
            Run(page, "HandleKeyPress", page.TextBox2, enter)
            Assert.True(enter.Handled)
            Assert.True(page.TextBox2.Enabled)
            page.TextBox2.Text = "SF"
            Run(page, "HandleKeyPress", page.TextBox2, New KeyPressEventArgs(ChrW(13)))
            Assert.False(page.TextBox2.Enabled)
            WaitFor(page.Worker2)
        End Using
    End Sub

    ''' <summary>The record is built before the required-field check, and its constructor parses a date written in the hidden format 16046.</summary>
    <Fact>
    Public Sub ShipmentSaveEndsAtTheHiddenDateFormatBeforeTheRequiredFieldCheck()
        Using form As New Records2.EntryForm()
            form.Show()
            form.TextBox1.Text = "SF1001"
            form.TextBox7.Text = ""
            Assert.Throws(Of InvalidCastException)(AddressOf form.Button1.PerformClick)
            WaitFor(form.BackgroundWorker1)
        End Using
    End Sub

    <Fact>
    Public Sub ShipmentListEndsEmptyWhenTheDatabaseRefusesItsHiddenQuery()
        Using connection = TestDatabase.Open(), form As New Records2.EntryForm()
            form.Show()
            WaitFor(form.BackgroundWorker1)
            Assert.Equal(0, form.TextBox1.Items.Count)
            Assert.Equal(AutoCompleteMode.SuggestAppend, form.TextBox1.AutoCompleteMode)
        End Using
    End Sub

    <Fact>
    Public Sub WeightFieldTakesDigitsOnly()
        Using form As New Records2.EntryForm()
            Dim letter As New KeyPressEventArgs("a"c), digit As New KeyPressEventArgs("5"c)
            Run(form, "TextBox3_KeyPress", form.TextBox3, letter)
            Run(form, "TextBox3_KeyPress", form.TextBox3, digit)
            Assert.True(letter.Handled)
            Assert.False(digit.Handled)
        End Using
    End Sub

End Class
