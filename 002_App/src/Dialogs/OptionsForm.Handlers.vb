Imports App.Models

Namespace Dialogs
Partial Friend Class OptionsForm
    Inherits App.Forms9.SkinForm

    Private Sub HandleMouseUp(ByVal e As Object, ByVal o As System.Windows.Forms.MouseEventArgs)
        ' Dragging starts only on the left button and never while the window is maximized. And
        ' evaluates both sides, which is harmless here.
        If o.Button = System.Windows.Forms.MouseButtons.Left And WindowState <> FormWindowState.Maximized Then
            InvokeFirstStep(Me)
        End If
    End Sub

    Private Sub DragWindow()
        ' The mouse capture is released before the message is sent to this window's handle.
        ReleaseCapture()
        SendMessage(Handle, 161, 2, 0)
    End Sub

    ''' <summary>
    ''' Any result other than OK, including Cancel from the window's close box, is reported as No.
    ''' Callers therefore only ever see OK or No.
    ''' </summary>
    Private Sub OnFormClosing(ByVal e As Object, ByVal o As System.Windows.Forms.FormClosingEventArgs)
        RemoveChangedListener(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf RefreshLayout))
        RemoveErrorListener(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf OnLoadFailed))
        If DialogResult <> System.Windows.Forms.DialogResult.OK Then
            DialogResult = System.Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub OnFormLoad(ByVal e As Object, ByVal o As System.EventArgs)
        ' FixedSingle keeps the border from being resized by dragging its edges.
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        AddChangedListener(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf RefreshLayout))
        RunPreviewStep(Me)
        AddErrorListener(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf OnLoadFailed))
        RunCommitStep(Me)
        ApplyEditRequest(Me, _stateTwo)
    End Sub

    Private Sub RefreshLayout(ByVal e As Integer)
        RunPreviewStep(Me)
    End Sub

    Private Sub ResetPendingState()
    End Sub

    Private Sub ClearPendingState()
    End Sub

    Private Sub OnLoadFailed(ByVal e As String)
        RunCommitStep(Me)
    End Sub

    ''' <summary>
    ''' Runs when the form is first displayed. It publishes _stateOne as the application's current
    ''' state and closes with OK, so the closing handler leaves that result as it is.
    ''' </summary>
    Private Sub OnShown(ByVal e As Object, ByVal o As System.EventArgs)
        ResetState(Me)
        Application2.AppState.CurrentState = _stateOne
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Declining and dismissing give the same No result.
    ''' </summary>
    Private Sub OnDeclineClick(ByVal e As Object, ByVal o As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.No
        Close()
    End Sub

    Private Sub OnDismissClick(ByVal e As Object, ByVal o As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.No
        Close()
    End Sub

    ''' <summary>
    ''' DateTimePicker1, DateTimePicker2 and DateTimePicker18 are read through Value, not Text. Any field added here
    ''' needs a matching line in SaveRecord, or edits to it are lost.
    ''' </summary>
    Private Sub ApplyRecord(ByVal e As TimingState)
        DateTimePicker1.Value = e.FirstCapturedAt
        DateTimePicker2.Value = e.SecondCapturedAt
        TextBox3.Text = e.Caption
        TextBox4.Text = e.Subtitle
        ComboBox5.Text = e.Header
        TextBox6.Text = FormatDouble(e.ScoreOne)
        TextBox7.Text = FormatDouble(e.ScoreTwo)
        TextBox8.Text = e.Prefix
        ComboBox9.Text = e.Suffix
        TextBox10.Text = e.Placeholder
        TextBox11.Text = e.Hint
        TextBox12.Text = e.Notes
        TextBox13.Text = e.Title
        TextBox14.Text = e.Heading
        TextBox15.Text = e.Description
        TextBox16.Text = e.Comment
        ComboBox17.Text = e.ResourceValueA
        DateTimePicker18.Value = e.ThirdCapturedAt
        TextBox19.Text = e.Summary
        TextBox20.Text = e.Remark
    End Sub

    ''' <summary>
    ''' Writes back into _stateOne, which must hold a TimingState; DirectCast throws
    ''' InvalidCastException for any other type.
    ''' </summary>
    Private Sub SaveRecord()
        DirectCast(_stateOne, TimingState).FirstCapturedAt = DateTimePicker1.Value
        DirectCast(_stateOne, TimingState).SecondCapturedAt = DateTimePicker2.Value
        DirectCast(_stateOne, TimingState).Caption = TextBox3.Text
        DirectCast(_stateOne, TimingState).Subtitle = TextBox4.Text
        DirectCast(_stateOne, TimingState).Header = ComboBox5.Text
        ' The scores are shown with FormatDouble and read back with ParseNumber. Both must agree
        ' on the number format so an unedited value survives a save unchanged.
        DirectCast(_stateOne, TimingState).ScoreOne = ParseNumber(TextBox6.Text)
        DirectCast(_stateOne, TimingState).ScoreTwo = ParseNumber(TextBox7.Text)
        DirectCast(_stateOne, TimingState).Prefix = TextBox8.Text
        DirectCast(_stateOne, TimingState).Suffix = ComboBox9.Text
        DirectCast(_stateOne, TimingState).Placeholder = TextBox10.Text
        DirectCast(_stateOne, TimingState).Hint = TextBox11.Text
        DirectCast(_stateOne, TimingState).Notes = TextBox12.Text
        DirectCast(_stateOne, TimingState).Title = TextBox13.Text
        DirectCast(_stateOne, TimingState).Heading = TextBox14.Text
        DirectCast(_stateOne, TimingState).Description = TextBox15.Text
        DirectCast(_stateOne, TimingState).Comment = TextBox16.Text
        DirectCast(_stateOne, TimingState).ResourceValueA = ComboBox17.Text
        DirectCast(_stateOne, TimingState).ThirdCapturedAt = DateTimePicker18.Value
        DirectCast(_stateOne, TimingState).Summary = TextBox19.Text
        DirectCast(_stateOne, TimingState).Remark = TextBox20.Text
    End Sub

    ''' <summary>
    ''' The help buttons differ only in the resource id passed to LookupResource.
    ''' </summary>
    Private Sub OnHelpTopic1Click(ByVal e As Object, ByVal o As System.EventArgs)
        SendKeysText(LookupResource(23744))
    End Sub

    Private Sub OnHelpTopic2Click(ByVal e As Object, ByVal o As System.EventArgs)
        SendKeysText(LookupResource(23752))
    End Sub

    Private Sub OnHelpTopic3Click(ByVal e As Object, ByVal o As System.EventArgs)
        SendKeysText(LookupResource(23760))
    End Sub

    Private Sub OnHelpTopic4Click(ByVal e As Object, ByVal o As System.EventArgs)
        SendKeysText(LookupResource(23768))
    End Sub

    Private Sub OnHelpTopic5Click(ByVal e As Object, ByVal o As System.EventArgs)
        SendKeysText(LookupResource(23776))
    End Sub

End Class
End Namespace
