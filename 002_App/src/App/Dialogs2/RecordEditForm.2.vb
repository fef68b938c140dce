Namespace App.Dialogs2
Partial Friend Class RecordEditForm
    Inherits App.Forms9.SkinForm

    ''' <summary>
    ''' Setting e.Handled to True drops the typed key; the branches are checked in order, so earlier
    ''' ones win.
    ''' </summary>
    Private Sub HandleKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754)) Then
            e.Handled = True
        ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox7.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
            ' A second copy of resource string 24754 is refused.
            e.Handled = True
        ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            ' Refused in an empty box, so it never comes first.
            If Len(TextBox7.Text) > 0 Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        ElseIf TextBox7.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
            ' Refused only while the whole text equals resource string 4322.
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub
End Class
End Namespace
