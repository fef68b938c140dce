' Edits one detail record: numeric text boxes are filtered key by key, and the confirm button
' reads all boxes into a cq.DetailInfo held in Application2.AppState. The form closes with OK only
' once the name is non-blank and any existing record of that name has been confirmed through a
' prompt; every other way out ends with DialogResult.No. While open, the form is registered with
' the shared event hub for progress and status updates, attached on load and detached on closing.
' The borderless-style window is moved by dragging a panel or label, and a context menu sends
' editing keystrokes to the focused control.
Namespace Database3
Friend Class MainForm

    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal Msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32

    ''' <summary>
    ''' Detaching here stops the hub from calling into a form that has closed. Any result other than
    ''' OK, including the system close box, is rewritten to No, so callers only need to test for OK.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Application2.AppState.Events.RemoveProgressHandler(New Global.Events.EventHub.ProgressHandler(AddressOf Hub_Progress))
        Application2.AppState.Events.RemoveStatusHandler(New Global.Events.EventHub.StringEventHandler(AddressOf Hub_Message))
        If Me.DialogResult <> DialogResult.OK Then
            Me.DialogResult = DialogResult.No
        End If
    End Sub


    ''' <summary>
    ''' Each handler is attached and then followed at once by its own refresh, so the form shows the
    ''' current state without waiting for the next hub event.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowBorderStyle = FormBorderStyle.FixedSingle
        Application2.AppState.Events.AddProgressHandler(New Global.Events.EventHub.ProgressHandler(AddressOf Hub_Progress))
        UpdateProgress()
        Application2.AppState.Events.AddStatusHandler(New Global.Events.EventHub.StringEventHandler(AddressOf Hub_Message))
        UpdateMessage()
    End Sub


    ''' <summary>
    ''' The value passed by the hub is ignored; the refresh is expected to read what it needs
    ''' elsewhere.
    ''' </summary>
    Private Sub Hub_Progress(ByVal value As Integer)
        UpdateProgress()
    End Sub

    Private Sub UpdateProgress()

    End Sub

    Private Sub UpdateMessage()
    End Sub

    Private Sub Hub_Message(ByVal text As String)
        UpdateMessage()
    End Sub


    ''' <summary>
    ''' Shared by myPanel1 and Label6, which act as the title area. Dragging starts only for the
    ''' left button and only when the form is not maximized. With VB's And, both sides are always
    ''' evaluated.
    ''' </summary>
    Private Sub MainForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myPanel1.MouseDown, Label6.MouseDown
        Dim s As Boolean = (e.Button = MouseButtons.Left) And Me.WindowState <> FormWindowState.Maximized

        If s Then
            Call Me.DragWindow()
        End If
    End Sub

    ''' <summary>
    ''' 拖动
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DragWindow()
        ' The control that received MouseDown holds the mouse capture. Releasing it lets the
        ' system take over the pointer for the message sent next to the form's own handle.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    ''' <summary>
    ''' The collected data is stored and DetailChanged is set before any check. A blank name or a
    ''' declined prompt therefore still leaves AppState updated while the form stays open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Application2.AppState.CurrentDetail = Me.CollectFormData()
        Application2.AppState.DetailChanged = True

        ' Trim means a name of only spaces counts as blank and falls to the warning below, which
        ' does not close the form.
        If Trim(CType(Application2.AppState.CurrentDetail, cq.DetailInfo).Name) <> "" Then
            ' When a record with this name already exists, the user must accept the prompt;
            ' cancelling it keeps the form open for further edits.
            If DataAccess7.DatabaseHelper.CheckRecordExists(CType(Application2.AppState.CurrentDetail, cq.DetailInfo).Name) Then
                Dim prompt As New App.Dialogs3.PromptForm(CStr(Localization3.ResourceLookup.GetString(48232)), CStr(Localization3.ResourceLookup.GetString(16034)))
                If prompt.ShowDialog() = DialogResult.OK Then
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Else
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        Else
            Dim message As New App.Dialogs.DraggableForm(CStr(Localization3.ResourceLookup.GetString(23724)), CStr(Localization3.ResourceLookup.GetString(3332)))
            message.ShowDialog()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

    Private Sub PngButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButton1.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

    ''' <summary>
    ''' Val parses only the leading numeric part and never throws. An empty box gives 0, and "12abc"
    ''' gives 12. The name and condition fields are copied as typed, untrimmed.
    ''' </summary>
    Private Function CollectFormData() As cq.DetailInfo
        Dim data As New cq.DetailInfo
        data.Name = TextBox1.Text
        data.MinValue = Val(TextBox3.Text)
        data.MaxValue = Val(TextBox4.Text)
        data.Rate = Val(TextBox5.Text)
        data.Condition = TextBox6.Text
        data.BaseFee = Val(TextBox7.Text)
        data.ExtraFee = Val(TextBox8.Text)
        data.ExtraUnit = Val(TextBox9.Text)
        Return data
    End Function

    ''' <summary>
    ''' Handles TextBox7, whatever the name says. Only digits, backspace (ChrW(8)) and the character
    ''' given by resource 24754 pass the first test; every other key is swallowed. Pasted text does
    ''' not raise KeyPress, so it bypasses this filter.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            ' The 24754 character is allowed at most once. For example, with "12" in the box the
            ' first press is accepted, giving "12" plus that character, and a second press is
            ' rejected because InStr then finds it.
            If CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox7.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
                e.Handled = True
            ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
                ' The same character is also refused while the box is empty, so it can never be
                ' the first thing typed.
                If TextBox7.Text.Length > 0 Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf TextBox7.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles TextBox8 with the same rules as the TextBox7 filter above; only the box read
    ''' differs.
    ''' </summary>
    Private Sub TextBox6_KeyPress_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            If CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox8.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
                e.Handled = True
            ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
                If TextBox8.Text.Length > 0 Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf TextBox8.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter applied to TextBox9, the source of ExtraUnit.
    ''' </summary>
    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            If CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox9.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
                e.Handled = True
            ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
                If TextBox9.Text.Length > 0 Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf TextBox9.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter for TextBox3, read as MinValue.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            If CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox3.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
                e.Handled = True
            ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
                If TextBox3.Text.Length > 0 Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf TextBox3.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles TextBox4, read as MaxValue, despite the TextBox9 in its name.
    ''' </summary>
    Private Sub TextBox9_KeyPress_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            If CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox4.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
                e.Handled = True
            ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
                If TextBox4.Text.Length > 0 Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf TextBox4.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter for TextBox5, read as Rate. TextBox1 and TextBox6 have no filter and accept free
    ''' text.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            If CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox5.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
                e.Handled = True
            ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
                If TextBox5.Text.Length > 0 Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf TextBox5.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub 剪切ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 剪切ToolStripMenuItem1.Click
        ' Each menu item sends the key sequence stored under its resource id to whichever control
        ' has focus, so the edit lands in the last focused text box rather than a fixed one.
        SendKeys.Send(Localization3.ResourceLookup.GetString(23744))
    End Sub

    Private Sub 复制ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23752))
    End Sub

    Private Sub 粘贴ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23760))
    End Sub

    Private Sub 全选ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23768))
    End Sub

    Private Sub 删除ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23776))
    End Sub

End Class
End Namespace
