' A form that asks for a password twice and saves it only when both trimmed entries are non-empty
' and equal; otherwise it shows a message dialog and stays open. Holding the left button on the
' panel or label drags the window with a native caption-drag message, and the cancel and close
' buttons just close the form.
Imports App.Dialogs
Imports Application2
Imports Localization3

Namespace App.Ui7
Partial Class MainForm
    Inherits Global.App.Forms9.SkinForm
    Private Sub MainForm_Load(ByVal 发送者 As Object, ByVal 参数组件 As System.EventArgs) Handles Me.Load
        Me.WindowBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    End Sub
    Private Sub 移动窗体(ByVal 发送者 As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyPanel1.MouseDown, Label6.MouseDown
        ' A maximized window is not dragged, so the move only starts for a left press on a window
        ' that is not maximized.
        Dim 可以移动 As Boolean = ((e.Button = System.Windows.Forms.MouseButtons.Left) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized))
        If 可以移动 Then
            拖动窗体()
        End If
    End Sub
    Public Declare Function ReleaseCapture Lib "user32" () As Boolean
    Public Declare Function SendMessage Lib "user32" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    Private Sub 拖动窗体()
        ReleaseCapture()
        ' Sends WM_NCLBUTTONDOWN (0xA1) with HTCAPTION (2) so Windows treats the press as a
        ' title-bar grab and moves the form itself. ReleaseCapture first frees the mouse from the
        ' clicked control.
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub
    Private Sub 确定(ByVal 发送者 As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Both boxes are trimmed before the checks, so a box holding only spaces counts as empty.
        Dim 已填写 As Boolean = (MyTextBox1.Text.Trim <> "") And (MyTextBox2.Text.Trim <> "")
        If (已填写) Then
            Dim 一致 As Boolean = MyTextBox1.Text.Trim = MyTextBox2.Text.Trim
            If 一致 Then
                ' The trimmed text is passed through AppState.der before it is saved, not the raw
                ' input.
                AppState.SaveStoredPassword(AppState.der(MyTextBox1.Text.Trim, ResourceLookup.GetString(6972)))
                Dim 提示 As New DraggableForm(CStr(ResourceLookup.GetString(71912)), CStr(ResourceLookup.GetString(3332)))
                提示.ShowDialog()
                提示.Dispose()
                ' The form closes only after a successful save; empty or mismatched input leaves
                ' it open for correction.
                Me.Close()
            Else
                Dim 提示 As New DraggableForm(CStr(ResourceLookup.GetString(71832)), CStr(ResourceLookup.GetString(3332)))
                提示.ShowDialog()
                提示.Dispose()
            End If
        Else
            Dim 提示 As New DraggableForm(CStr(ResourceLookup.GetString(28534)), CStr(ResourceLookup.GetString(3332)))
            提示.ShowDialog()
            提示.Dispose()
        End If
    End Sub
    Private Sub 取消(ByVal 发送者 As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub 关闭(ByVal 发送者 As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub
End Class
End Namespace
