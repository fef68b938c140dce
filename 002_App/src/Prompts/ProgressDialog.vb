Namespace Prompts
''' <summary>
''' The copy-to-all dialog of the price table (App.Forms3): the values typed here go, as an
''' InitState in AppState.CurrentInitState, to every region. Its own file is not in the first commit: written from
''' its caller as Database3.MainForm serves App.Forms4. No captions exist for its boxes: they take,
''' in order, Label, Scale, Ratio, Speed, Angle, Delay and Weight.
''' </summary>
Friend Class ProgressDialog
    Inherits Form

    Friend ReadOnly Boxes As TextBox() = {New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox}
    Friend WithEvents Button1 As New Button
    Friend WithEvents Button2 As New Button

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(230, 300)
        For i As Integer = 0 To Boxes.Length - 1
            Boxes(i).SetBounds(10, 10 + 32 * i, 210, 22)
            Me.Controls.Add(Boxes(i))
        Next
        Button1.Text = Localization3.ResourceLookup.GetString(48224)
        Button1.SetBounds(125, 258, 95, 32)
        Button2.Text = Localization3.ResourceLookup.GetString(5240)
        Button2.SetBounds(20, 258, 95, 32)
        Button2.DialogResult = DialogResult.No
        Me.Controls.Add(Button1)
        Me.Controls.Add(Button2)
    End Sub

    ''' <summary>The typed values are kept in AppState.CurrentInitState before any check, as Database3.MainForm keeps its own.</summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim state As New Controls.InitState
        state.Label = Boxes(0).Text
        state.Scale = Val(Boxes(1).Text)
        state.Ratio = Val(Boxes(2).Text)
        state.Speed = Val(Boxes(3).Text)
        state.Angle = Val(Boxes(4).Text)
        state.Delay = Val(Boxes(5).Text)
        state.Weight = Val(Boxes(6).Text)
        Application2.AppState.CurrentInitState = state
        If Trim(CStr(state.Label)) = "" Then
            Dim message As New App.Dialogs.DraggableForm(Localization3.ResourceLookup.GetString(23724), Localization3.ResourceLookup.GetString(3332))
            message.ShowDialog()
        ElseIf Not DataAccess5.DatabaseHelper.CheckRecord(state.Label) OrElse New App.Dialogs3.PromptForm(Localization3.ResourceLookup.GetString(48232), Localization3.ResourceLookup.GetString(16034)).ShowDialog() = DialogResult.OK Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
End Namespace
