Imports System.Reflection
Imports System.Windows.Forms

Public Class BillPagesTests

    Private Shared Sub Run(ByVal target As Object, ByVal name As String, ParamArray args As Object())
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    <Fact>
    Public Sub BillGenerationTicksAllNoneAndInverts()
        Using form As New App.Billing.Forms.MainForm()
            form.FileListView.Items.Add("a")
            form.FileListView.Items.Add("b").Checked = True
            Run(form, "ToggleItemSelection", form, Nothing)
            Assert.True(form.FileListView.Items(0).Checked)
            Assert.False(form.FileListView.Items(1).Checked)
            Run(form, "SelectAllItems", form, Nothing)
            Assert.Equal(2, form.FileListView.CheckedItems.Count)
            Run(form, "DeselectAllItems", form, Nothing)
            Assert.Equal(0, form.FileListView.CheckedItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub BillGenerationSearchStartsOnlyOnEnterWithText()
        Using form As New App.Billing.Forms.MainForm()
            Dim key As New KeyPressEventArgs("a"c)
            Run(form, "OnKeyPressFilter", form.PathTextBox, key)
            Assert.False(key.Handled)
            form.PathTextBox.Text = "   "
            key = New KeyPressEventArgs(ChrW(13))
            Run(form, "OnKeyPressFilter", form.PathTextBox, key)
            Assert.True(key.Handled)
            Assert.True(form.PathTextBox.Enabled)
            Assert.False(form.BackgroundWorker2.IsBusy)
        End Using
    End Sub

    <Fact>
    Public Sub BillQueryShowsTheFoundBillsAndTheirCount()
        Using form As New App.Billing.MainForm()
            Dim table As New DataTable()
            table.Columns.Add("id")
            table.Columns.Add("no")
            table.Rows.Add("1", "ZD001")
            table.Rows.Add("2", "ZD002")
            table.Rows.Add("3", "XY003")
            App.Billing.MainForm.OnTableChanged(form, App.Billing.MainForm.FilterBillNumbers(table, "ZD"), EventArgs.Empty)
            Assert.Equal(2, form.DataGridView1.Rows.Count)
            Assert.Equal("2", form.Label4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BillQuerySearchShowsTheWorkersTableCount()
        TestDatabase.Open()
        Using form As New App.Billing.MainForm()
            form.Show()
            form.TextBox1.Text = "ZD"
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.DialogResult = DialogResult.OK)
            timer.Start()
            form.Button2.PerformClick()
            Dim limit As Date = Now.AddSeconds(10)
            While (form.BackgroundWorker2.IsBusy OrElse form.MyProgress1.Visible) AndAlso Now < limit
                Application.DoEvents()
            End While
            timer.Dispose()
            Assert.Equal("0", form.Label4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BillQueryIgnoresABlankSearch()
        Using form As New App.Billing.MainForm()
            form.TextBox1.Text = "  "
            Run(form, "ValidateAndReload", form, EventArgs.Empty)
            Assert.False(form.BackgroundWorker2.IsBusy)
            Assert.False(form.MyProgress1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub StatisticsTicksItemsAndShowsASearchResult()
        Using form As New App.Editor2.MainForm()
            form.ListView1.Items.Add("a").Checked = True
            form.ListView1.Items.Add("b")
            Run(form, "OnToggleAllLinkClicked", form, Nothing)
            Assert.False(form.ListView1.Items(0).Checked)
            Assert.True(form.ListView1.Items(1).Checked)
            Run(form, "OnSelectAllLinkClicked", form, Nothing)
            Assert.Equal(2, form.ListView1.CheckedItems.Count)
            Run(form, "OnClearAllLinkClicked", form, Nothing)
            Assert.Equal(0, form.ListView1.CheckedItems.Count)
            Dim table As New DataTable()
            table.Columns.Add("no")
            table.Rows.Add("YD1")
            Run(form, "OnDataTableChanged", table, EventArgs.Empty)
            Assert.Equal("1", form.Label4.Text)
        End Using
    End Sub
End Class
