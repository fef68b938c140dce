' Collects a calibration from a borderless dialog. Three text boxes are filtered key by key to a
' numeric form, and on confirm GetCalibrator builds a Calibration.Calibrator from them and stores
' it in Application2.AppState; the form then closes with DialogResult.OK, after a confirmation
' prompt if App2.MainForm already has that label. Load registers progress and status handlers with
' Application2.AppState.Events and FormClosing removes them, so the two must stay paired. Any
' close that is not OK is turned into DialogResult.No. Dragging the panel or Label6 moves the
' window, and the context-menu items act by sending keystrokes.
Namespace DataEntryForms
Friend Class EntryForm

#Region "移动无边框窗口"

    ''' <summary>
    ''' Win32 imports used only by DragWindow to start a native window move.
    ''' </summary>
    Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer


    Private Sub myPanel1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown, myPanel1.MouseDown
        ' Only a left-button press drags, and a maximized window is left in place.
        If e.Button = MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            Call DragWindow()
        End If

    End Sub

    Private Sub DragWindow()
        ' Capture is released first so the pressed control stops holding the mouse; the message
        ' then makes Windows run its own move loop as though the title bar had been pressed.
        Call ReleaseCapture()
        Call SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub


#End Region

#Region "窗体事件"

    '关闭窗体
    Private Sub MyForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' These are the same methods registered in MyForm_Load; VB delegate equality compares
        ' method and instance, so these calls remove exactly the handlers this form added.
        Application2.AppState.Events.RemoveProgressHandler(AddressOf Messager_OK)
        Application2.AppState.Events.RemoveStatusHandler(AddressOf Messager_Text)
        ' Callers therefore see only OK or No, whether the form was closed by a button, the X or
        ' any other route.
        If Me.DialogResult <> DialogResult.OK Then
            DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub MyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowBorderStyle = FormBorderStyle.FixedSingle
        ' Each handler is registered and then its target method is called once directly, so the
        ' form does not wait for the first event.
        Application2.AppState.Events.AddProgressHandler(AddressOf Messager_OK)
        HandleAppClose()
        Application2.AppState.Events.AddStatusHandler(AddressOf Messager_Text)
        HandleAppMessage()
    End Sub


    Private Sub Messager_OK(ByVal i As Integer)
        HandleAppClose()
    End Sub

    Private Sub HandleAppClose()
    End Sub

    Private Sub HandleAppMessage()
    End Sub

    Private Sub Messager_Text(ByVal s As String)
        HandleAppMessage()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The shared state and the change flag are set before the label checks, so they are
        ' updated even when the dialog stays open afterwards.
        Application2.AppState.CurrentCalibration = GetCalibrator()
        Application2.AppState.CalibrationChanged = True

        ' Trim makes a label of only spaces count as blank, which goes to the message branch
        ' instead of closing.
        If Trim(CType(Application2.AppState.CurrentCalibration, Calibration.Calibrator).Label) <> "" Then

            ' If App2.MainForm already has this label, the user must confirm in the prompt; any
            ' answer other than OK leaves this dialog open for editing.
            If App2.MainForm.HasLabel(CType(Application2.AppState.CurrentCalibration, Calibration.Calibrator).Label) Then
                Using prompt As New App.Dialogs3.PromptForm(Localization3.ResourceLookup.GetString(48232), Localization3.ResourceLookup.GetString(16034))
                    If prompt.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
                End Using
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        Else
            ' A blank label only shows a message; the dialog stays open so the user can type one.
            Dim message As New App.Dialogs.DraggableForm(Localization3.ResourceLookup.GetString(23724), Localization3.ResourceLookup.GetString(3332))
            message.ShowDialog()
            message.Dispose()
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancelling from this button or PngButton1 returns No.
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub PngButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

#End Region


    ''' <summary>
    ''' Assigning to the function name sets the return value; the new object is filled from the text
    ''' boxes.
    ''' </summary>
    Private Function GetCalibrator() As Calibration.Calibrator
        GetCalibrator = New Calibration.Calibrator
        GetCalibrator.Label = TextBox1.Text
        ' Val reads only the leading numeric part and always uses a period as the decimal point,
        ' so "12.5x" gives 12.5 and an empty box gives 0.
        GetCalibrator.Scale = Val(TextBox3.Text)
        GetCalibrator.Ratio = Val(TextBox4.Text)
        GetCalibrator.Weight = Val(TextBox5.Text)
    End Function


    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim allowed As Boolean
        Dim matched As Boolean

        '只允许输入数字、退格键和指定字符
        allowed = Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754)

        If allowed Then
            ' A second copy of the 24754 character is rejected once the text already contains one.
            matched = CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox4.Text, Localization3.ResourceLookup.GetString(24754)) > 0
            If matched Then
                e.Handled = True
            Else
                matched = CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754)
                If matched Then
                    ' The 24754 character is also rejected when the box is empty, so it can never
                    ' be the first character typed.
                    allowed = TextBox4.Text.Length > 0
                    If allowed Then
                        e.Handled = False
                    Else
                        e.Handled = True
                    End If
                Else
                    ' Typing the 4322 resource character again is rejected when the whole text
                    ' already equals it; for example, if the text is that one character, pressing
                    ' it again is swallowed.
                    matched = TextBox4.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322)
                    If matched Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                End If
            End If
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same rules as TextBox4_KeyPress, applied to TextBox3.
    ''' </summary>
    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim allowed As Boolean
        Dim matched As Boolean

        '只允许输入数字、退格键和指定字符
        allowed = Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754)

        If allowed Then
            matched = CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox3.Text, Localization3.ResourceLookup.GetString(24754)) > 0
            If matched Then
                e.Handled = True
            Else
                matched = CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754)
                If matched Then
                    allowed = TextBox3.Text.Length > 0
                    If allowed Then
                        e.Handled = False
                    Else
                        e.Handled = True
                    End If
                Else
                    matched = TextBox3.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322)
                    If matched Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                End If
            End If
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same rules as TextBox4_KeyPress, applied to TextBox5.
    ''' </summary>
    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim allowed As Boolean
        Dim matched As Boolean

        '只允许输入数字、退格键和指定字符
        allowed = Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754)

        If allowed Then
            matched = CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox5.Text, Localization3.ResourceLookup.GetString(24754)) > 0
            If matched Then
                e.Handled = True
            Else
                matched = CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754)
                If matched Then
                    allowed = TextBox5.Text.Length > 0
                    If allowed Then
                        e.Handled = False
                    Else
                        e.Handled = True
                    End If
                Else
                    matched = TextBox5.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322)
                    If matched Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                End If
            End If
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub 剪切ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 剪切ToolStripMenuItem1.Click
        ' SendKeys sends the resource key sequence to the control that has focus, so the menu item
        ' affects whichever box was active.
        SendKeys.Send(Localization3.ResourceLookup.GetString(23744))
    End Sub

    Private Sub 复制ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 复制ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23752))
    End Sub

    Private Sub 粘贴ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 粘贴ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23760))
    End Sub

    Private Sub 全选ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 全选ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23768))
    End Sub

    Private Sub 删除ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 删除ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23776))
    End Sub
End Class
End Namespace
