Imports System.Reflection
Imports System.Windows.Forms

Public Class ConsolePagesTests

    Private Shared Sub Run(ByVal target As Object, ByVal name As String, ParamArray args As Object())
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Sub

    ''' <summary>The template designer, opened from the main window's context menu.</summary>
    Private Shared Sub Designer(ByVal act As Action(Of App.Editor.MainForm))
        StartTests.FromMenu(Of App.Editor.MainForm)(Function(window) window.TemplateDesignerMenuItem, act)
    End Sub

    <Fact>
    Public Sub FinanceBillPageOpensWithItsCaptionsAndLoader()
        Using page As New App.Ui3.MainForm()
            page.Show()
            Application.DoEvents()
            Assert.Equal(Application2.AppState.LanguageStrings(62), page.Text)
            Assert.Equal(Application2.AppState.LanguageStrings(70), page.txtNotOpposite供.Text)
            Assert.Same(page.Panel2, page.ProgressIndicator1.Parent)
            Try
                Application2.AppState.LanguageStrings.Level = 2
                Assert.Equal(Localization3.ResourceLookup.GetString(10778), page.Text)
            Finally
                Application2.AppState.LanguageStrings.Level = 1
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TemplateWithThreeLabelsIsSavedWithTheMovedLabel()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "h13-template.dat")
        Dim message As String = Nothing
        Designer(Sub(editor)
            Run(editor, "OnAddItemClick", Nothing, EventArgs.Empty)
            Run(editor, "OnAddTextClick", Nothing, EventArgs.Empty)
            Run(editor, "OnResizeItemClick", Nothing, EventArgs.Empty)
            Dim moved = CType(editor.Panel4.Controls(1), Label)
            moved.Location = New Drawing.Point(40, 60)
            Dim timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       Dim box = Application.OpenForms.OfType(Of App.Dialogs.DraggableForm)().FirstOrDefault()
                                       If box IsNot Nothing AndAlso box.Visible Then message = box.Label1.Text : box.Close()
                                   End Sub
            timer.Start()
            App.Editor.MainForm.InvokeOpenPath(editor, path)
            timer.Dispose()
        End Sub)
        Assert.Equal("59762", message)
        Dim data As New SideSingleTemplate.MDImportData()
        Assert.True(data.InPutData(path))
        Assert.Equal(3L, data.GetZongTiaoShu())
        Dim p1, p2, location As Drawing.Point, text, kind, content As String, font As Drawing.Font, active As Boolean, size As Drawing.Size, image As Drawing.Image
        data.GetOneData(p1, p2, text, kind, content, font, active, location, size, image, 2)
        Assert.Equal("61826", kind)
        Assert.Equal(New Drawing.Point(40, 60), location)
    End Sub

    <Fact>
    Public Sub ClickingALabelShowsItInThePropertyGrid()
        Designer(Sub(editor)
            Run(editor, "OnAddItemClick", Nothing, EventArgs.Empty)
            Dim label = editor.Panel4.Controls(0)
            Run(label, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.Same(label, editor.PropertyGrid1.SelectedObject)
        End Sub)
    End Sub

    <Fact>
    Public Sub LineModeAddsASegmentOnTwoPressesAndRightPressCancels()
        Designer(Sub(editor)
            Run(editor, "RefreshLayout", Nothing, EventArgs.Empty)
            Run(editor, "UpdatePoints", editor.Panel4, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
            Run(editor, "UpdatePoints", editor.Panel4, New MouseEventArgs(MouseButtons.Right, 1, 30, 30, 0))
            Run(editor, "UpdatePoints", editor.Panel4, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
            Run(editor, "UpdatePoints", editor.Panel4, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
            Run(editor, "UpdatePoints", editor.Panel4, New MouseEventArgs(MouseButtons.Left, 1, 50, 20, 0))
            Dim model = CType(editor.GetType().GetField("_documentModel", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(editor), Application2.AppState.ControlState)
            Assert.Equal(1, UBound(model.Items))
            Assert.Equal(New Drawing.Point(10, 10), model.Items(1).StartPoint)
            Assert.Equal(New Drawing.Point(50, 20), model.Items(1).EndPoint)
        End Sub)
    End Sub
End Class
