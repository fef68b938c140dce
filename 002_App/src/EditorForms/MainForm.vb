' Collects a caption and a numeric scale from two text boxes, stores them as a DefaultValues
' record in the shared AppState, and closes with OK or No to tell the caller the outcome. Button1
' rejects a blank caption, and if MySqlGateway already has a record with that name it asks the
' user to confirm. Load subscribes to AppState events and FormClosing unsubscribes from them, so
' the two must stay paired. Any close that is not confirmed is reported as No. Context-menu items
' pass edit keystrokes to the focused control through SendKeys.
Imports Application2
Imports Localization3
Imports App.Defaults
Imports App.Dialogs
Imports App.Dialogs3
Imports DataAccess4

Namespace EditorForms
Partial Class MainForm
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean '申明函数
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer '申明函数

    ''' <summary>
    ''' Runs once, before the first use of MainForm, so the bootstrapper is initialized before any
    ''' instance exists.
    ''' </summary>
    Shared Sub New()
        Startup2.Bootstrapper.Initialize()
    End Sub

    Private Sub Panel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles myPanel1.MouseDown, Label6.MouseDown
        ' Dragging starts only on a left press while the window is not maximized.
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then

            Call DragWindow()
        End If
    End Sub
    ''' <summary>
    ''' Mouse capture is released before the message is sent, so the pressed control no longer holds
    ''' the mouse when the form's own handle receives the message.
    ''' </summary>
    Private Sub DragWindow()
        ReleaseCapture()
        SendMessage(Me.Handle, 161, 2, 0)
    End Sub

    ''' <summary>
    ''' These handlers must be removed, or AppState's events would still hold references to a closed
    ''' form and call into it.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler AppState.Events.ProgressChanged, AddressOf Hub_CountChanged
        RemoveHandler AppState.Events.StatusChanged, AddressOf Hub_TextChanged
        ' Only Button1's confirmed path sets OK, so every other close, including the window's
        ' close box, reaches the caller as No.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub

    ''' <summary>
    ''' Each handler runs once right after it is subscribed, so it sees the current state without
    ''' waiting for the first event.
    ''' </summary>
    Private Sub Form1Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowBorderStyle = FormBorderStyle.FixedSingle
        AddHandler AppState.Events.ProgressChanged, AddressOf Hub_CountChanged
        HandleCount()
        AddHandler AppState.Events.StatusChanged, AddressOf Hub_TextChanged
        HandleText()
    End Sub
    ''' <summary>
    ''' The event's value is ignored.
    ''' </summary>
    Private Sub Hub_CountChanged(ByVal i As Integer)
        HandleCount()
    End Sub
    Private Sub HandleCount()
    End Sub
    Private Sub HandleText()
    End Sub
    Private Sub Hub_TextChanged(ByVal response As String)
        HandleText()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The record and DataChanged are written before validation, so a rejected caption still
        ' leaves them updated in AppState.
        AppState.data1 = BuildRecord()
        AppState.DataChanged = True
        ' Trim makes a caption of spaces count as blank; the tip is shown and the form stays open.
        If Trim(CType(AppState.data1, DefaultValues).Caption) = "" Then
            Dim tip As New DraggableForm(ResourceLookup.GetString(23724), ResourceLookup.GetString(3332))
            tip.ShowDialog()

            Exit Sub
        End If
        ' For a duplicate name the form closes only if the prompt returns OK; otherwise the user
        ' can keep editing.
        If MySqlGateway.HasRecordByName(CType(AppState.data1, DefaultValues).Caption) Then
            Dim ask As New PromptForm(ResourceLookup.GetString(48232), ResourceLookup.GetString(16034))
            If ask.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK

            Me.Close()
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub PngButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Function BuildRecord() As DefaultValues
        Dim tx1 As New DefaultValues
        tx1.Caption = TextBox1.Text
        ' Val reads only the leading numeric part, so "12abc" gives 12 and an empty box gives 0.
        tx1.Scale = Val(TextBox5.Text)
        Return tx1
    End Function

    ''' <summary>
    ''' Allows digits, backspace (Chr(8)) and one separator read from resources. A separator is
    ''' blocked if one is already present or if the box is empty. Another resource character is
    ''' blocked only when the box already holds exactly that character. Every other key is blocked.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim allowed As Boolean = Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or CStr(e.KeyChar) = ResourceLookup.GetString(24754)
        If allowed Then
            Dim check As Boolean = CStr(e.KeyChar) = ResourceLookup.GetString(24754) And InStr(TextBox5.Text, ResourceLookup.GetString(24754)) > 0
            If check Then
                e.Handled = True
            Else
                check = CStr(e.KeyChar) = ResourceLookup.GetString(24754)
                If check Then
                    allowed = TextBox5.Text.Length > 0
                    If allowed Then
                        e.Handled = False
                    Else
                        e.Handled = True
                    End If
                Else
                    check = TextBox5.Text = ResourceLookup.GetString(4322) And CStr(e.KeyChar) = ResourceLookup.GetString(4322)
                    If check Then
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
    ''' Each menu item sends a keystroke sequence from resources to the control that has focus.
    ''' </summary>
    Private Sub 剪切ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 剪切ToolStripMenuItem1.Click
        SendKeys.Send(ResourceLookup.GetString(23744))
    End Sub

    Private Sub 复制ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制ToolStripMenuItem1.Click
        SendKeys.Send(ResourceLookup.GetString(23752))
    End Sub

    Private Sub 粘贴ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴ToolStripMenuItem1.Click
        SendKeys.Send(ResourceLookup.GetString(23760))
    End Sub

    Private Sub 全选ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        SendKeys.Send(ResourceLookup.GetString(23768))
    End Sub

    Private Sub 删除ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除ToolStripMenuItem1.Click
        SendKeys.Send(ResourceLookup.GetString(23776))
    End Sub

End Class
End Namespace
