' Binds this installation to a code and returns the outcome as the DialogResult. Load hooks
' handlers onto the shared AppState events and may mark the form bound at once, and Closing
' unhooks them and turns lx into the result. Button3 queries the bind code and saves it when the
' reply equals the machine code, while Timer1 re-enables Button3 after an unsuccessful attempt.
Imports Localization3

Namespace Ui
Partial Class MainForm
    ''' <summary>
    ''' Becomes the DialogResult on closing: 7 (No) until a bind succeeds, then 1 (OK).
    ''' </summary>
    Dim lx As Integer
    Dim formTitle As String
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public Sub New(ByVal title As String)
        InitializeComponent()
        formTitle = title
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start(CStr(ResourceLookup.GetString(8316)))
    End Sub

    ''' <summary>
    ''' Panel1 and Label6 both act as a title bar, and dragging is skipped while the form is
    ''' maximized.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            '处理鼠标事件即可  
            DragWindow()
        End If
    End Sub

    Private Sub DragWindow()
        ' Releasing capture and then sending WM_NCLBUTTONDOWN (&HA1) with HTCAPTION (2) lets
        ' Windows run its own window move, as if the caption were being dragged.
        Call ReleaseCapture()
        Call SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    ''' <summary>
    ''' The handlers are removed here so the shared events no longer call into a closed form, and lx
    ''' is cast straight to DialogResult.
    ''' </summary>
    Private Sub Form9_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Application2.AppState.Events.RemoveProgressHandler(AddressOf OnProgress)
        Application2.AppState.Events.RemoveStatusHandler(AddressOf OnMessage)
        Me.DialogResult = CType(lx, DialogResult)
    End Sub

    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Start as not bound, with BindCode cleared before the state check.
        lx = 7
        Application2.AppState.BindCode = ""
        Application2.AppState.Events.AddProgressHandler(AddressOf OnProgress)
        ResetState()
        Application2.AppState.Events.AddStatusHandler(AddressOf OnMessage)
        ClearStatus()
        Try
            Dim state As String = ""
            Application2.AppState.GetState(state)
            ' A matching state opens the form already bound, with lx set to 1, the bound text on
            ' Button3 and Button1 disabled, while an exception leaves it unbound.
            If state = CStr(ResourceLookup.GetString(3298)) Then
                Application2.AppState.SaveBindCode(Application2.AppState.BindCode)
                lx = 1
                Button3.Text = CStr(ResourceLookup.GetString(8438))
                Button1.Enabled = False
            End If
        Catch ex As Exception
        End Try
        ' An empty title keeps the designer caption.
        If formTitle <> "" Then
            Me.Text = formTitle
            Label6.Text = formTitle
        End If
    End Sub

    Private Sub OnProgress(ByVal value As Integer)
        ResetState()
    End Sub

    Private Sub ResetState()
    End Sub

    Private Sub ClearStatus()
    End Sub

    Private Sub OnMessage(ByVal text As String)
        ClearStatus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim request As String
        ' The request joins a resource prefix with the machine code and takes a fresh key from
        ' CreateRandomKey.
        request = Application2.AppState.BuildRequest(CStr(ResourceLookup.GetString(8448)) & Application2.AppState.MachineCode, CreateRandomKey())
        Dim frm As New TextTrimmer.MainForm(request)
        frm.ShowDialog()
    End Sub

    Private Function CreateRandomKey() As String
        Dim rnd As New Random()
        Dim text As String = CStr(ResourceLookup.GetString(8460))
        ' Random.Next excludes its upper bound, so the suffix runs from 2585 to 3584, for example
        ' prefix & "3100", before Encode.
        text = text & rnd.Next(2585, 3585).ToString()
        Return u.ValueConverter.Encode(text)
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Using about As New Global.AppUI.MainForm()
            about.ShowDialog()
        End Using
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Button3 stays disabled during the query, and only Timer1 turns it back on, so after a
        ' successful bind it remains disabled.
        Button3.Enabled = False
        Try
            Dim code As String = ""
            code = Application2.AppState.QueryBindCode(Application2.AppState.BindCode, Application2.AppState.ServiceKey)
            If code <> "" Then
                ' When the saved code already equals BindCode, the attempt ends without changing
                ' lx, just as a failure does.
                If Application2.AppState.GetSavedCode() = Application2.AppState.BindCode Then
                    Timer1.Enabled = True
                    Exit Sub
                End If
                ' Only a reply equal to this machine's code saves BindCode and sets lx to 1, while
                ' an empty reply, a mismatch or an exception falls through to the timer.
                If Application2.AppState.MachineCode = code Then
                    Application2.AppState.SaveBindCode(Application2.AppState.BindCode)
                    lx = 1
                    Button3.Text = CStr(ResourceLookup.GetString(8438))
                    Button1.Enabled = False
                    Exit Sub
                End If
            End If
        Catch ex As Exception
        End Try
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer switches itself off, so each unsuccessful attempt unlocks Button3 once.
        Timer1.Enabled = False
        Button3.Enabled = True
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Button4 and PngButton1 both just close the form, so the result comes from lx in the
        ' closing handler.
        Me.Close()
    End Sub

    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub
End Class
End Namespace
