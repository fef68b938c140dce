' Lets a form without a standard title bar be moved by dragging its panel or label, and handles a
' password change. A mouse-down on either control hands the press to Windows as a title-bar click,
' which moves the window. The OK button checks the inputs against the stored password before
' saving a new one, and a modal message form reports each outcome.
Imports System.Runtime.InteropServices
Imports Application2
Imports App.Dialogs
Imports Localization3

Namespace App.Ui6
Partial Class BorderlessForm

    ''' <summary>
    ''' 以下是令窗体支持拖动所必须的
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    Private Sub MyPanel5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyPanel1.MouseDown, Label6.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            '把窗体最大化的动作屏蔽了 ”And Me.WindowState <> FormWindowState.Maximized“
            Call BeginDrag()
        End If
    End Sub
    ''' <summary>
    ''' 要执行的窗体动作
    ''' </summary>
    Private Sub BeginDrag()
        ' The mouse capture is released first so that the window manager, not the control, handles
        ' the following drag.
        ReleaseCapture()
        ' 0xA1 is WM_NCLBUTTONDOWN and 2 is HTCAPTION, so Windows treats the press as a title-bar
        ' click and moves the window.
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Private Sub BorderlessForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MyTextBox1.Text.Trim <> "" And MyTextBox2.Text.Trim <> "" Then
            ' The stored value is passed through des with the key from resource 6972 and compared,
            ' untrimmed, with the third box; only a match allows the change.
            If AppState.des(AppState.GetStoredPassword(), ResourceLookup.GetString(6972)) = MyTextBox3.Text Then
                If Me.MyTextBox1.Text.Trim = Me.MyTextBox2.Text.Trim Then
                    ' The trimmed new password goes through der with the same resource key as the
                    ' check above before it is saved.
                    AppState.SaveStoredPassword(AppState.der(Me.MyTextBox1.Text.Trim, ResourceLookup.GetString(6972)))
                    Dim msg As New DraggableForm(CStr(ResourceLookup.GetString(71814)), CStr(ResourceLookup.GetString(3332)))
                    msg.ShowDialog()
                    msg.Dispose()
                    ' Only success closes the form; each failure branch leaves it open for another
                    ' attempt.
                    Me.Close()
                Else
                    Dim msg As New DraggableForm(CStr(ResourceLookup.GetString(71832)), CStr(ResourceLookup.GetString(3332)))
                    msg.ShowDialog()
                    msg.Dispose()
                End If
            Else
                Dim msg As New DraggableForm(CStr(ResourceLookup.GetString(71852)), CStr(ResourceLookup.GetString(3332)))
                msg.ShowDialog()
                msg.Dispose()
            End If
        Else
            Dim msg22 As New DraggableForm(CStr(ResourceLookup.GetString(28534)), CStr(ResourceLookup.GetString(3332)))
            msg22.ShowDialog()
            msg22.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Closes the form on a press of any mouse button.
    ''' </summary>
    Private Sub BorderlessForm_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Close()
    End Sub
End Class

End Namespace
