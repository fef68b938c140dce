Imports IniFileNative
Imports Localization3

Namespace dv
    ''' <summary>
    ''' The login's connection settings: server, database, user, port and password, written
    ''' encrypted into the settings file where Configuration.SettingsLoader reads them, then loaded.
    ''' </summary>
    Friend Class nd
        Inherits Form

        Private ReadOnly _keys As Integer() = {3852, 3860, 3872, 3892, 3912}
        Private ReadOnly _boxes As New List(Of TextBox)
        Private WithEvents SaveButton As New Button

        Public Sub New()
            Me.Text = ResourceLookup.GetString(3828)
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ClientSize = New Size(300, 40 + _keys.Length * 30)
            For index As Integer = 0 To _keys.Length - 1
                Dim caption As New Label With {.Text = ResourceLookup.GetString(_keys(index)), .Location = New Point(10, 13 + index * 30), .Size = New Size(80, 20)}
                Dim box As New TextBox With {.Name = "TextBox" & (index + 1), .Location = New Point(95, 10 + index * 30), .Size = New Size(195, 21)}
                box.Text = Read(_keys(index))
                If index = _keys.Length - 1 Then box.UseSystemPasswordChar = True
                _boxes.Add(box)
                Me.Controls.Add(caption)
                Me.Controls.Add(box)
            Next
            SaveButton.Name = "SaveButton"
            SaveButton.Text = "确定"
            SaveButton.Location = New Point(215, 10 + _keys.Length * 30)
            Me.Controls.Add(SaveButton)
            Me.AcceptButton = SaveButton
        End Sub

        Private Function Read(ByVal key As Integer) As String
            Dim stored As String = IniFile.ReadValue(Application2.AppState.IniFilePath, ResourceLookup.GetString(3828), ResourceLookup.GetString(key), "")
            Try
                Return Application2.AppState.des(stored, ResourceLookup.GetString(6972))
            Catch ex As Exception
                Return ""
            End Try
        End Function

        Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
            For index As Integer = 0 To _keys.Length - 1
                IniFile.WriteValue(Application2.AppState.IniFilePath, ResourceLookup.GetString(3828), ResourceLookup.GetString(_keys(index)), Application2.AppState.der(_boxes(index).Text.Trim(), ResourceLookup.GetString(6972)))
            Next
            Application2.AppState.ddt.TryLoad()
            Me.DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace
