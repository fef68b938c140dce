Imports System.Reflection
Imports System.Windows.Forms

Public Class SchemesEditorTests

    Private Shared Sub PrepareSchemes()
        Dim connection = TestDatabase.Open()
        TestDatabase.CreateTable(connection, "jifeifangan")
        For Each area As String In {"浙江", "江苏"}
            Dim item As New cd.ExportItem() With {.Code = "A", .Name = area, .Spec = "1", .Sender = "", .Receiver = "", .Address = "", .Remark = "", .Weight = "", .Price = ""}
            App.Forms5.MainForm.EvaluateObjectFlag(item)
        Next
    End Sub

    Private Shared Sub CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    <Fact>
    Public Sub SchemeListShowsEachSchemeOnce()
        PrepareSchemes()
        Using page As New App.Forms5.MainForm()
            CallPrivate(page, "LoadSchemeList", Nothing, Nothing)
            CallPrivate(page, "FillListViewFromResult", Nothing, Nothing)
            Dim list As ListView = App.Forms5.MainForm.GetListView1(page)
            Assert.Equal(1, list.Items.Count)
            Assert.Equal("A", list.Items(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub SearchFillsGridWithTheSchemeRows()
        PrepareSchemes()
        Using page As New App.Forms5.MainForm()
            Dim handle As IntPtr = page.Handle
            App.Forms5.MainForm.GetTextBox1(page).Text = "A"
            CallPrivate(page, "RunSearchWork", Nothing, Nothing)
            Assert.Equal(2, App.Forms5.MainForm.GetDataGridView1(page).Rows.Count)
            Assert.Equal("2", App.Forms5.MainForm.GetLabel4(page).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExistingRowIsFoundByCodeAreaAndTimeOnly()
        PrepareSchemes()
        Assert.True(App.Forms5.MainForm.EvaluateThreeWay("A", "浙江", "1"))
        Assert.False(App.Forms5.MainForm.EvaluateThreeWay("A", "浙江", "2"))
        Assert.True(App.Forms5.MainForm.EvaluateFlagValue("A"))
        Assert.False(App.Forms5.MainForm.EvaluateThreeWay("A", "江苏", "1"))
    End Sub
End Class
