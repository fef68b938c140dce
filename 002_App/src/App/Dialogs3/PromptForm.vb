Namespace App.Dialogs3
    ''' <summary>
    ''' Confirmation dialog: the message with two buttons; ShowDialog answers DialogResult.OK, and
    ''' every other close DialogResult.No, the answer its callers test.
    ''' </summary>
    Public Class PromptForm
        Inherits Form

        Private ReadOnly _messageLabel As New Label
        Private ReadOnly _okButton As New Button
        Private ReadOnly _cancelButton As New Button

        Public Sub New(ByVal message As String, ByVal caption As String)
            Me.Text = caption
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.ClientSize = New Size(391, 169)

            _messageLabel.Text = message
            _messageLabel.AutoEllipsis = True
            _messageLabel.TextAlign = ContentAlignment.MiddleCenter
            _messageLabel.Location = New Point(10, 10)
            _messageLabel.Size = New Size(371, 106)

            _okButton.Text = "确定"
            _okButton.DialogResult = DialogResult.OK
            _okButton.Location = New Point(204, 127)
            _okButton.Size = New Size(83, 30)

            _cancelButton.Text = "取消"
            _cancelButton.DialogResult = DialogResult.Cancel
            _cancelButton.Location = New Point(296, 127)
            _cancelButton.Size = New Size(83, 30)

            Me.Controls.Add(_messageLabel)
            Me.Controls.Add(_okButton)
            Me.Controls.Add(_cancelButton)
            Me.AcceptButton = _okButton
            Me.CancelButton = _cancelButton
        End Sub

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            If Me.DialogResult <> DialogResult.OK Then Me.DialogResult = DialogResult.No
            MyBase.OnFormClosing(e)
        End Sub
    End Class
End Namespace
