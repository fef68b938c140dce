Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

Public Class DefaultValuesPageTests

    Private Shared Function CloseNext(Of T As Form)(ByVal action As Action, ByVal read As Func(Of T, String)) As String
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

    <Fact>
    Public Sub AddRefusesAnEmptyCaption()
        Using page As New Views2.MainForm()
            page.Show()
            page.ScaleBox.Text = "1.5"
            Dim message = CloseNext(Of App.Dialogs.DraggableForm)(AddressOf page.Button1.PerformClick, Function(box) box.Label1.Text)
            Assert.Equal(Localization3.ResourceLookup.GetString(23724), message)
        End Using
    End Sub

    <Fact>
    Public Sub AddOfACaptionGoesToTheDataClassAndEndsAtItsHiddenSql()
        Using connection = TestDatabase.Open()
            Using page As New Views2.MainForm()
                page.Show()
                page.CaptionBox.Text = "North"
                page.DescriptionCombo.Text = "East"
                page.ScaleBox.Text = "1.5"
                Assert.Throws(Of MySqlException)(AddressOf page.Button1.PerformClick)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub BulkApplyCancelledInTheEntryDialogSavesNothing()
        Using page As New Views2.MainForm()
            page.Show()
            Dim caption = CloseNext(Of EditorForms.MainForm)(AddressOf page._openButton.PerformClick, Function(dialog) dialog.Name)
            Assert.NotNull(caption)
            Assert.False(page.LoadingHost.Visible)
            Assert.Equal(0, page.ItemList.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ImportNeedsTheFourHeadersInOrder()
        Using page As New Views2.MainForm()
            Dim grid = Views2.MainForm.GetDataGrid(page)
            For Each id In New Integer() {10892, 47764, 10864, 24738}
                grid.Columns.Add("c" & id, Localization3.ResourceLookup.GetString(id))
            Next
            Assert.True(Views2.MainForm.CheckPreconditions(page))
            grid.Columns(1).HeaderText = Localization3.ResourceLookup.GetString(10864)
            Assert.False(Views2.MainForm.CheckPreconditions(page))
        End Using
    End Sub
End Class
