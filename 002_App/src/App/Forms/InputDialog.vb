' Collects a line of text, stores it in shared application state, and closes with OK only after
' the text matches a record or the user confirms a prompt. Mouse-down on the panel or label drags
' the window. Cancel buttons and other closes end with No. Load subscribes to the shared event hub
' and FormClosing unsubscribes, so the two must stay paired.
Imports System.Runtime.InteropServices

Namespace App.Forms
Partial Class InputDialog
    <DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    <DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hwnd As IntPtr, _
                                       ByVal wMsg As Integer, _
                                       ByVal wParam As Integer, _
                                       ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' Only a left press starts a drag; right clicks and a maximized window are left alone.
    ''' </summary>
    Private Sub MyPanel1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown, MyPanel1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            DragWindow()
        End If
    End Sub

    Private Sub DragWindow()
        ' Capture is released first so the system can take over the mouse. Message &HA1 with
        ' wParam 2 is a non-client left press on the caption, so Windows runs its own move loop as
        ' if the title bar were dragged.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Private Sub Form10_Closing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Removal builds new delegates over the same methods Load added, so it only works if the
        ' hub matches handlers by target and method.
        Application2.AppState.Events.RemoveProgressHandler(New Global.Events.EventHub.ProgressHandler(AddressOf HubProgressChanged))
        Application2.AppState.Events.RemoveStatusHandler(New Global.Events.EventHub.StringEventHandler(AddressOf HubMessageReceived))
        ' Any other result, including the Cancel from the close box, becomes No, so callers see
        ' only OK or No.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then
            Me.DialogResult = System.Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub InputDialog_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.WindowBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ' Progress callbacks lead to OnLoadStarted and status messages to OnLoadCompleted; each
        ' also runs once here, in attach order.
        Application2.AppState.Events.AddProgressHandler(New Global.Events.EventHub.ProgressHandler(AddressOf HubProgressChanged))
        OnLoadStarted()
        Application2.AppState.Events.AddStatusHandler(New Global.Events.EventHub.StringEventHandler(AddressOf HubMessageReceived))
        OnLoadCompleted()
    End Sub

    Private Sub HubProgressChanged(ByVal value As Integer)
        OnLoadStarted()
    End Sub

    Private Sub OnLoadStarted()
    End Sub

    Private Sub OnLoadCompleted()
    End Sub

    Private Sub HubMessageReceived(ByVal message As String)
        OnLoadCompleted()
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        ' The text is stored before validation, so a blank or declined entry still overwrites InputText.
        Application2.AppState.InputText = TextBox1.Text
        ' Whitespace-only text counts as blank and shows the error form, leaving this dialog open.
        If Trim(Application2.AppState.InputText) <> "" Then
            ' A matching record closes with OK at once. Otherwise the prompt decides, and any
            ' answer but OK keeps the dialog open for editing.
            If DataLayer.DataAccess16.HasMatchingRecord(Application2.AppState.InputText) Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Using prompt As New App.Dialogs3.PromptForm("确定要保存这{0}个文件名下的配置么？", "保存确认")
                If prompt.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
                End Using
            End If
        Else
            Using errorForm As New App.Dialogs.DraggableForm("保存失败！摘要’文件名““", "错误日志")
            errorForm.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        ' Button2 and PngButton1 both close with No.
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub PngButton1_Click(sender As Object, e As System.EventArgs) Handles PngButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub 剪切ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 剪切ToolStripMenuItem1.Click
        ' The edit items act by sending keystrokes, so they affect whichever control has focus.
        SendKeys.Send("^x")
    End Sub

    Private Sub 复制ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 复制ToolStripMenuItem1.Click
        SendKeys.Send("^c")
    End Sub

    Private Sub 粘贴ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 粘贴ToolStripMenuItem1.Click
        SendKeys.Send("^v")
    End Sub

    Private Sub 全选ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        SendKeys.Send("^a")
    End Sub

    Private Sub 删除ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 删除ToolStripMenuItem1.Click
        ' Delete is sent as a key press rather than by editing text directly.
        SendKeys.Send("{Delete}")
    End Sub
End Class
End Namespace
