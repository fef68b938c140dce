' A dialog that collects a period string from two combo boxes and a text box, and can be dragged
' by its panel or label. Load fills in the current year and month and subscribes to progress and
' status notifications on the shared event hub. FormClosing unsubscribes them and turns any result
' other than OK into No. The OK button saves the combined text to shared app state and closes only
' when that text is non-blank. Otherwise it shows a message dialog.
Namespace UI
Friend Class PeriodForm

    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal ifo As Integer, ByVal lParam As Integer, ByVal lpParamlData As Integer) As Integer

    Private Sub MyPanel11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyPanel1.MouseDown, Label6.MouseDown
        ' A drag starts only for the left button and only when the window is not maximized.
        If e.Button = MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then '够简单吧_
            DragWindow()
        End If

    End Sub

    Private Sub DragWindow()
        ' Mouse capture taken on MouseDown is released first. Sending WM_NCLBUTTONDOWN (&HA1) with
        ' HTCAPTION (2) then makes Windows run its own title-bar move loop.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Private Sub MsgBox1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A new delegate is passed here. It matches the one added in Load only by target and
        ' method, so removal depends on the hub comparing delegates that way.
        Application2.AppState.Events.RemoveProgressHandler(New Global.Events.EventHub.ProgressHandler(AddressOf OnProgress))
        Application2.AppState.Events.RemoveStatusHandler(New Global.Events.EventHub.StringEventHandler(AddressOf OnStatus))
        ' Closing by the X, Button2, PngButton1 or any other path reports No, so callers see
        ' either OK or No.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then
            Me.DialogResult = System.Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub ClientFrom_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim s As Date
        Me.WindowBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Application2.AppState.Events.AddProgressHandler(New Global.Events.EventHub.ProgressHandler(AddressOf OnProgress))
        ' Called once here so the label shows text before any progress event arrives.
        UpdateLabelText()
        Application2.AppState.Events.AddStatusHandler(New Global.Events.EventHub.StringEventHandler(AddressOf OnStatus))
        HandleStatusText()
        s = Now
        ' Values are not zero-padded, so month 3 becomes "3月".
        ComboBox1.Text = CStr(s.Year) + "年"
        ComboBox2.Text = CStr(s.Month) + "月"
    End Sub

    Private Sub OnProgress(ByVal value As Integer)
        ' The progress value is ignored; each notification just re-reads the localized string.
        UpdateLabelText()
    End Sub

    Private Sub UpdateLabelText()
        Label6.Text = CStr(Application2.AppState.LanguageStrings.GetString(123))
    End Sub

    Private Sub HandleStatusText()
    End Sub

    Private Sub OnStatus(ByVal text As String)
        HandleStatusText()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim dialog As App.Dialogs.DraggableForm
        ' The combo boxes are prefilled, so the blank check fails only if the user clears all
        ' three fields. A lone "3月" still counts as valid.
        Application2.AppState.PeriodText = ComboBox1.Text + ComboBox2.Text + TextBox1.Text
        If Trim(Application2.AppState.PeriodText) <> "" Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If
        ' Reached only for blank input. The form stays open after the message so the user can
        ' correct it.
        dialog = New App.Dialogs.DraggableForm(CStr(Localization3.ResourceLookup.GetString(23724)), CStr(Localization3.ResourceLookup.GetString(3332)))
        dialog.ShowDialog()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub PngButton1_Click(sender As Object, e As EventArgs) Handles PngButton1.Click
        ' Behaves the same as Button2.
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub 剪切ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 剪切ToolStripMenuItem1.Click
        ' Each edit menu item sends a key sequence from the localized resources to whichever
        ' control has focus, as if it were typed.
        System.Windows.Forms.SendKeys.Send(CStr(Localization3.ResourceLookup.GetString(23744)))

    End Sub

    Private Sub 复制ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制ToolStripMenuItem1.Click
        System.Windows.Forms.SendKeys.Send(CStr(Localization3.ResourceLookup.GetString(23752)))

    End Sub

    Private Sub 粘贴ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 粘贴ToolStripMenuItem1.Click
        System.Windows.Forms.SendKeys.Send(CStr(Localization3.ResourceLookup.GetString(23760)))
    End Sub

    Private Sub 全选ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全选ToolStripMenuItem1.Click
        System.Windows.Forms.SendKeys.Send(CStr(Localization3.ResourceLookup.GetString(23768)))

    End Sub

    Private Sub 删除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 删除ToolStripMenuItem1.Click
        System.Windows.Forms.SendKeys.Send(CStr(Localization3.ResourceLookup.GetString(23776)))

    End Sub
End Class
End Namespace
