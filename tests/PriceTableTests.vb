Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

Public Class PriceTableTests

    <Fact>
    Public Sub ContinuedWeightImportRefusesWrongHeaders()
        Using form As New App.Forms3.MainForm()
            Dim grid As DataGridView = App.Forms3.MainForm.GetDataGridView1(form)
            For i As Integer = 0 To 8
                grid.Columns.Add("c" & i, CStr(Localization3.ResourceLookup.GetString(10892)))
            Next
            Assert.False(App.Forms3.MainForm.CanProceed(form))
        End Using
    End Sub

    <Fact>
    Public Sub ContinuedWeightRowDoubleClickFillsTheFields()
        Using form As New App.Forms3.MainForm()
            Dim record As New Controls.InitState()
            record.Label = "T1"
            record.Title = "East"
            record.Scale = 1.5
            record.Weight = 3
            App.Forms3.MainForm.ForwardAction(form, record)
            Dim back As Controls.InitState = App.Forms3.MainForm.GetRowsSnapshot(form)
            Assert.Equal("T1", back.Label)
            Assert.Equal("East", back.Title)
            Assert.Equal(1.5, back.Scale)
            Assert.Equal(3.0, back.Weight)
        End Using
    End Sub

    <Fact>
    Public Sub CopyToAllHandsTheTypedValuesToItsDataClass()
        TestDatabase.Open()
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of Prompts.ProgressDialog)().FirstOrDefault()
                                   If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                   dialog.Boxes(0).Text = "T1"
                                   dialog.Boxes(6).Text = "3"
                                   Try
                                       dialog.Button1.PerformClick()
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   dialog.Close()
                               End Sub
        Using form As New App.Forms3.MainForm()
            timer.Start()
            GetType(App.Forms3.MainForm).GetMethod("OnImportClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {Nothing, EventArgs.Empty})
            timer.Dispose()
        End Using
        Assert.IsType(Of MySqlException)(failure)
        Assert.Contains("42256T14328", failure.Message)
        Assert.Equal(3.0, CType(Application2.AppState.CurrentInitState, Controls.InitState).Weight)
    End Sub
End Class
