' Shows a message with a caption in a dialog that the user can drag by its caption label or panel
' and close with either of two buttons. On load it subscribes to the shared ProgressChanged and
' StatusChanged events. On closing it removes those handlers, so the subscriptions last only while
' the form is open. A one-shot timer moves focus to Button1 after loading.
Namespace App.Dialogs
Partial Class DraggableForm

    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Runs once, before the first DraggableForm is created, so Startup2.Bootstrapper.Initialize
    ''' precedes any instance code.
    ''' </summary>
    Shared Sub New()
        Startup2.Bootstrapper.Initialize()
    End Sub

    Public Sub New(ByVal message As String, ByVal caption As String)
        InitializeComponent()
        Label1.Text = message
        ' The caption appears twice: in Label6 and in the window title.
        Label6.Text = caption
        Me.Text = caption
    End Sub


    Private Sub DraggableForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each handler added here must be removed in FormClosing with the same AddressOf target,
        ' or the shared events keep referencing a closed form.
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf DraggableForm_shijian
        DraggableForm_Resize()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf DraggableForm_qingqiu
        DraggableForm_change()
        Timer1.Enabled = True
    End Sub

    Private Sub DraggableForm_shijian(ByVal daima As Integer)
        DraggableForm_Resize()
    End Sub

    Private Sub DraggableForm_Resize()


    End Sub

    Private Sub DraggableForm_change()

    End Sub

    Private Sub DraggableForm_qingqiu(ByVal neirong As String)
        DraggableForm_change()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first, so focus moves to Button1 only once after load rather than on every
        ' tick.
        Timer1.Enabled = False
        Button1.Focus()
    End Sub

    Private Sub Label6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown, Panel1.MouseDown
        ' Only a left-button press on a window that is not maximized starts a drag.
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            StartWindowDrag()
        End If
    End Sub

    Private Sub StartWindowDrag()
        ' With mouse capture released, sending WM_NCLBUTTONDOWN (161) with HTCAPTION (2) makes
        ' Windows treat the press as one on the title bar, so the system moves the window while
        ' the button is held.
        ReleaseCapture()
        SendMessage(Me.Handle, 161, 2, 0)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton3.MouseClick
        Me.Close()
    End Sub

    Private Sub DraggableForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf DraggableForm_shijian
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf DraggableForm_qingqiu
    End Sub
End Class
End Namespace
