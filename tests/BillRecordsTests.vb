Imports System.Reflection
Imports System.Windows.Forms

Public Class BillRecordsTests

    Private Shared Function WhileOpen(Of T As Form)(ByVal action As Action, ByVal act As Func(Of T, String)) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If dialog IsNot Nothing AndAlso dialog.Visible AndAlso text Is Nothing Then text = act(dialog)
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return text
    End Function

    ''' <summary>The record's own constructor stops at the hidden date format (EditStopsAtTheHiddenDateFormat), so the dialog gets a record built without it, as a grid row gives one.</summary>
    Friend Shared Function NewRecord() As App.Models.TimingState
        Dim record = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(App.Models.TimingState)), App.Models.TimingState)
        record.FirstCapturedAt = Now : record.SecondCapturedAt = Now : record.ThirdCapturedAt = Now
        Return record
    End Function

    <Fact>
    Public Sub EditingARowPublishesAnEditedCopyAsCurrentState()
        Dim record = NewRecord()
        record.Caption = "W100"
        record.Subtitle = ""
        record.Tag = "kept"
        Dim editor As New Dialogs.OptionsForm(record)
        Dim result As DialogResult
        WhileOpen(Of Dialogs.OptionsForm)(Sub() result = editor.ShowDialog(),
                                          Function(f)
                                              f.TextBox4.Text = "edited"
                                              f.Button1.PerformClick()
                                              Return "done"
                                          End Function)
        Assert.Equal(DialogResult.OK, result)
        Dim edited = CType(Application2.AppState.CurrentState, App.Models.TimingState)
        Assert.Equal("edited", edited.Subtitle)
        Assert.Equal("kept", edited.Tag)
        Assert.Equal("", record.Subtitle)
    End Sub

    <Fact>
    Public Sub ScoreBoxRefusesLettersAndTakesDigits()
        Dim editor As New Dialogs.OptionsForm(NewRecord())
        Dim filter = GetType(Dialogs.OptionsForm).GetMethod("HandleEditorKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim letter As New KeyPressEventArgs("a"c)
        Dim digit As New KeyPressEventArgs("5"c)
        filter.Invoke(editor, New Object() {editor.TextBox6, letter})
        filter.Invoke(editor, New Object() {editor.TextBox6, digit})
        Assert.True(letter.Handled)
        Assert.False(digit.Handled)
    End Sub

    <Fact>
    Public Sub ImportWithNothingTickedSaysSo()
        Dim page As New App.Forms7.MainForm()
        page.ListView1.Items.Add(New ListViewItem(New String() {"", "K1"}))
        Dim import = GetType(App.Forms7.MainForm).GetMethod("RunImportWorkflow", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim message = WhileOpen(Of App.Dialogs.DraggableForm)(Sub() import.Invoke(page, New Object() {page.Button1, EventArgs.Empty}),
                                                                Function(box)
                                                                    Dim text = box.Label1.Text
                                                                    box.Close()
                                                                    Return text
                                                                End Function)
        Assert.Equal("35248", message)
    End Sub

    <Fact>
    Public Sub EditStopsAtTheHiddenDateFormat()
        Dim page As New App.Forms7.MainForm()
        Assert.Throws(Of InvalidCastException)(Sub() page.修改ToolStripMenuItem.PerformClick())
    End Sub

End Class
