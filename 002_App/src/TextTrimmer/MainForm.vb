' Shows a string passed in at construction in a text box, lets the user copy its trimmed form to
' the clipboard, and closes from either of two controls. Left-dragging the panel or label moves
' the window unless it is maximized.
Namespace TextTrimmer
Friend Class MainForm

    Private detailText As Object

    Public Sub New(ByVal text As String)
        InitializeComponent()
        ' Held until Load, which is when the text box receives it.
        detailText = text
    End Sub

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="ReleaseCapture")> Public Shared Function ReleaseCapture() As Boolean
    End Function
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage")> Public Shared Function SendMessage(hwnd As IntPtr, wMsg As Integer, wParam As Integer, lParam As Integer) As Integer
    End Function
    Private Sub MainForm_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
        If e.Button = MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            DragWindow()
        End If
    End Sub

    Private Sub DragWindow()
        ReleaseCapture()
        ' Releasing the mouse capture and then sending WM_NCLBUTTONDOWN with HTCAPTION makes
        ' Windows treat the press as one on a title bar, so it starts its own window move.
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.TextBox1.Text = detailText
    End Sub

    Private Sub PngButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim copyText As String
        copyText = Trim(Me.TextBox1.Text)
        ' Clipboard.SetText rejects an empty string, so all-whitespace text copies nothing.
        If copyText <> "" Then
            Clipboard.SetText(copyText)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
End Namespace
