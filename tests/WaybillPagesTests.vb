Imports System.Reflection
Imports System.Windows.Forms
Imports Localization3

Public Class WaybillPagesTests

    Private Shared Sub Run(ByVal target As Object, ByVal name As String, ParamArray args As Object())
        Try
            target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    Private Shared Function MessageOf(ByVal action As Action) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim box = Application.OpenForms.OfType(Of App.Dialogs.DraggableForm)().FirstOrDefault()
                                   If box IsNot Nothing AndAlso box.Visible Then text = box.Label1.Text : box.Close()
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return text
    End Function

    <Fact>
    Public Sub WaybillSearchGoesToTheDatabaseAndShowsItsAnswer()
        Using connection = TestDatabase.Open(), page As New App.Forms2.MainForm()
            Dim worker = page.SearchWorker
            Assert.Throws(Of InvalidCastException)(Sub() Run(page, "HandleFormLoad", page, EventArgs.Empty))
            Dim message = MessageOf(Sub()
                                        Run(page, "HandlePrimaryButtonClick", page.SearchButton, EventArgs.Empty)
                                        Do While worker.IsBusy OrElse Not page.SearchPanel.Enabled
                                            Application.DoEvents()
                                        Loop
                                    End Sub)
            Assert.Contains("SQL syntax", message)
            Assert.Equal(0, page.DetailGrid.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ModifyAndViewDetailsEndAtTheRecordsHiddenDateFormat()
        Using page As New App.Forms2.MainForm(), list As New Records.ListViewForm()
            Assert.Throws(Of InvalidCastException)(Sub() Run(page, "ShowRecordDialog", page, EventArgs.Empty))
            Assert.Throws(Of InvalidCastException)(Sub() Run(list, "LoadDetails", list, EventArgs.Empty))
        End Using
        ' The editor itself, given a record as a grid row gives one: an emptied score keeps it open and the record unchanged.
        Dim record = BillRecordsTests.NewRecord()
        record.Caption = "W100"
        Using editor As New App.Editing.DataEntryForm(record)
            Run(editor, "LoadSettings", record)
            editor.TextBox3.Text = "W200"
            editor.TextBox6.Text = ""
            Assert.Contains("Double", MessageOf(Sub() Run(editor, "OkButtonClick", editor.Button1, EventArgs.Empty)))
            Assert.Equal("W100", record.Caption)
            Assert.NotEqual(DialogResult.OK, editor.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub ShowAllClearsTheOtherWaybillFilters()
        Using page As New App.Forms2.MainForm()
            page.PrintCheck.Checked = True
            page.ExpiredCheck.Checked = True
            page.CheckBox5.Checked = True
            Assert.False(page.PrintCheck.Checked Or page.ExpiredCheck.Checked)
            page.AutoRefreshCheck.Checked = True
            Assert.False(page.CheckBox5.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub RecordListWorkerEndsAtTheDatabaseAndFreesTheSearchBox()
        Using connection = TestDatabase.Open(), page As New Records.ListViewForm()
            page.ListView1.Items.Add("old")
            page.TextBox1.Text = "x"
            Run(page, "OnListKeyPress", page.TextBox1, New KeyPressEventArgs(ChrW(13)))
            Assert.False(page.TextBox1.Enabled)
            Do While page.BackgroundWorker1.IsBusy OrElse Not page.TextBox1.Enabled
                Application.DoEvents()
            Loop
            Assert.Equal(0, page.ListView1.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EntryPageRefusesAnEmptyNumberAndFiltersTheFee()
        Using connection = TestDatabase.Open(), page As New App.Bindings.ThirdDialogForm()
            page.Show()
            Assert.Equal(ResourceLookup.GetString(25628), MessageOf(Sub() Run(page, "ConfirmAndProcess", page, EventArgs.Empty)))
            Assert.Throws(Of InvalidCastException)(Sub() Run(page, "SaveRecord", page, EventArgs.Empty))
            Dim letter As New KeyPressEventArgs("a"c), digit As New KeyPressEventArgs("5"c)
            Run(page, "ValidateKeyPress", page.TextBox3, letter)
            Run(page, "ValidateKeyPress", page.TextBox3, digit)
            Assert.True(letter.Handled)
            Assert.False(digit.Handled)
            ' A typed name with an apostrophe reaches the server as text, escaped, and ends at the hidden SQL.
            page.ComboBox2.Text = "O'Neil"
            Assert.Contains("near '\'Neil", Assert.Throws(Of MySql.Data.MySqlClient.MySqlException)(Sub() Run(page, "LoadDetails", page.ComboBox2, EventArgs.Empty)).Message)
        End Using
    End Sub

    <Fact>
    Public Sub SchemeScriptChargeIsZeroWithoutTheScriptElseItsValue()
        Dim saved = Application2.AppState.Scripts
        Application2.AppState.Scripts = {New Application2.AppState.Script With {.Name = "extra", .Content = "2*3+1"}}
        Try
            Assert.Equal(7.0, cc.InterestCalculator.EvaluateScript("extra", 1.5, "", ""))
            Assert.Equal(0.0, cc.InterestCalculator.EvaluateScript("none", 1.5, "", ""))
        Finally
            Application2.AppState.Scripts = saved
        End Try
    End Sub
End Class
