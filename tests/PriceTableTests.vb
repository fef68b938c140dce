Imports System.Windows.Forms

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
End Class
