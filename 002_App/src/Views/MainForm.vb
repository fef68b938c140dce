Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Imports Localization3
Imports Application2
Imports IniFileNative
Imports App.Workflow
Imports DataAccess8
Imports App.Dialogs3

Namespace Views
Partial Class 登录
#Region "windows fuctions"
    ''' <summary>
    ''' Runs a login window: it shows a four-character picture code, checks the user name, password
    ''' and typed code, and opens the next form on success. On load and after the settings dialog,
    ''' BackgroundWorker1 probes AppState.ddt off the UI thread, and its completion handler enables
    ''' the login button and starts Timer2. Timer2 then keeps BackgroundWorker2 refreshing
    ''' AppState.WorkingDate. Login has two branches chosen by _serviceAvailable: a database check
    ''' through DataAccessHelper, or a comparison with two resource strings. _sessionToken ties
    ''' GenerateCode, DrawCode and Login together. Each failed attempt replaces the code.
    ''' </summary>
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal handle As IntPtr, ByVal wm As Integer, ByVal wp As Integer, ByVal lp As Integer) As Integer
#End Region

#Region "全局变量"
    ''' <summary>
    ''' Set by BackgroundWorker1 and read in its completion handler to decide between enabling the
    ''' login controls and asking the user to retry.
    ''' </summary>
    Private _configReady As Boolean
    ''' <summary>
    ''' Starts at 0, so the first Timer1 tick matches no case and leaves Label8 unchanged; after
    ''' that it cycles 1, 2, 3.
    ''' </summary>
    Private _tipIndex As Long
    ''' <summary>
    ''' Chooses the Login branch. It is only reassigned when _configReady is True, so a failed probe
    ''' keeps the value from the previous run.
    ''' </summary>
    Private _serviceAvailable As Boolean
    Private _secondaryReady As Boolean
    ''' <summary>
    ''' Holds the code drawn in pictureBox2 and compared in Login. It is Shared, so every instance
    ''' of this form reads the same value.
    ''' </summary>
    Public Shared _sessionToken As Object = ""
#End Region

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub key(sender As Object, e As MouseEventArgs) Handles MyPanel1.MouseDown, MyPanel2.MouseDown, Label1.MouseDown
        ' Only a left-button press on a window that is not maximized starts MoveForm; other
        ' buttons and the maximized state are ignored.
        If e.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            MoveForm()
        End If
    End Sub

    Private Sub MoveForm()
        ' Mouse capture is released before the message is sent to the form's own handle.
        ReleaseCapture()
        SendMessage(Me.Handle, 161, 2, 0)
    End Sub

    Private Sub PngButton3_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton3.MouseClick
        Me.Close()
    End Sub

    Private Sub PngButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton1.MouseClick
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' The code is generated and drawn before the worker starts, so the picture is ready while
        ' the worker runs.
        _sessionToken = GenerateCode(4)
        DrawCode(CStr(_sessionToken))
        ' All three values come from the same ini file under the startup folder. The third one
        ' fills the user-name box.
        AppState.dcv = IniFile.ReadValue(Application.StartupPath & CStr(ResourceLookup.GetString(3586)), ResourceLookup.GetString(3828), ResourceLookup.GetString(28070), "")
        AppState.dcw = IniFile.ReadValue(Application.StartupPath & CStr(ResourceLookup.GetString(3586)), ResourceLookup.GetString(3828), ResourceLookup.GetString(28100), "")
        MyTextBox1.Text = CStr(IniFile.ReadValue(Application.StartupPath & CStr(ResourceLookup.GetString(3586)), ResourceLookup.GetString(3612), ResourceLookup.GetString(28128), ""))
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' IsBusy guards against a second RunWorkerAsync, which would throw while a run is in
        ' progress.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        MyTextBox1.Focus()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        MyTextBox2.Focus()
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        MyTextBox3.Focus()
    End Sub

    ''' <summary>
    ''' Builds the code from a comma-separated resource list. The loop runs while count &lt; 4, so
    ''' the length argument does not change how many picks are made.
    ''' </summary>
    Private Function GenerateCode(ByVal length As Integer) As String
        Dim chars As String
        Dim parts() As String
        Dim result As String
        Dim count As Integer
        Dim rnd As Random
        Dim code As String
        Dim lastIndex As Integer, index As Integer, seed As Integer
        Dim currentTime As DateTime
        chars = CStr(ResourceLookup.GetString(28150))
        parts = chars.Split(New Char() {","c})
        code = ""
        lastIndex = -1
        ' The first pick uses a time-seeded Random. Each later pick builds a new Random seeded
        ' from the current ticks.
        rnd = New Random()
        count = 0
        Do While count < 4
            If lastIndex <> -1 Then
                currentTime = DateTime.Now
                ' Taking ticks modulo 2147483647 keeps the seed within Integer range, so CInt
                ' cannot overflow.
                seed = CInt(currentTime.Ticks Mod 2147483647L)
                rnd = New Random(seed)
            End If
            ' Next(61) + 1 gives 1 to 61, so entry 0 of the list is never picked. Larger values
            ' are clamped to the last entry.
            index = rnd.Next(61) + 1
            If index > parts.Length - 1 Then
                index = parts.Length - 1
            End If
            ' When a pick repeats the last one, count drops by one and code is cut to that many
            ' characters. This assumes one character per entry. With code "ab" and the pick that
            ' gave "b" repeating, code becomes "a", then "ab" again, and count returns to 2.
            If lastIndex = index Then
                count = count - 1
                code = Strings.Left(code, count)
            End If
            lastIndex = index
            code = code & parts(index)
            count = count + 1
        Loop
        result = code
        Return result
    End Function

    Private Sub DrawCode(ByVal code As String)
        Dim blackBrush As Brush
        Dim chars As Char()
        Dim codeFont As System.Drawing.Font
        Dim g As Graphics
        Dim codeImage As Bitmap
        Dim imageWidth As Integer
        Dim codeStream As MemoryStream
        Dim redBrush As Brush
        ' Each character takes 14 pixels of width but is drawn 12 pixels apart from x = 3. For a
        ' four-character code the bitmap is 56 by 24, and the last character starts at x = 39.
        imageWidth = code.Length * 14
        codeImage = New Bitmap(imageWidth, 24)
        g = Graphics.FromImage(codeImage)
        codeFont = New System.Drawing.Font(CStr(ResourceLookup.GetString(28368)), 10.0F)
        blackBrush = New SolidBrush(Color.Black)
        redBrush = New SolidBrush(Color.FromArgb(166, 8, 8))
        g.Clear(ColorTranslator.FromHtml(CStr(ResourceLookup.GetString(28384))))
        chars = code.ToCharArray()
        For i As Integer = 0 To chars.Length - 1
            ' Digits are drawn with the red brush and every other character with the black brush.
            If chars(i) >= "0"c AndAlso chars(i) <= "9"c Then
                g.DrawString(chars(i).ToString(), codeFont, redBrush, 3 + i * 12, 3)
            Else
                g.DrawString(chars(i).ToString(), codeFont, blackBrush, 3 + i * 12, 3)
            End If
        Next
        codeStream = New MemoryStream()
        codeImage.Save(codeStream, ImageFormat.Jpeg)
        codeStream.Dispose()
        g.Dispose()
        codeFont.Dispose()
        blackBrush.Dispose()
        redBrush.Dispose()
        ' The new bitmap is assigned before the old image is disposed, so pictureBox2 never points
        ' at a disposed image.
        Dim oldImage As Image = Me.pictureBox2.Image
        Me.pictureBox2.Image = codeImage
        If oldImage IsNot Nothing Then
            oldImage.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the picture replaces the code, so any code typed earlier stops matching.
    ''' </summary>
    Private Sub pictureBox2_Click(sender As Object, e As EventArgs) Handles pictureBox2.Click
        _sessionToken = GenerateCode(4)
        DrawCode(CStr(_sessionToken))
    End Sub

    Private Sub PngButton4_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton4.MouseClick
        ' The settings dialog is modal. After it closes, the tip animation restarts and
        ' BackgroundWorker1 probes again with the new settings.
        Dim settingsForm As New dv.nd
        settingsForm.ShowDialog()
        Timer1.Enabled = True
        Label8.Visible = True
        MyPanel3.Visible = True
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Any exception from HasPendingItems is discarded, so the IsReady result alone decides
        ' _configReady.
        Try
            AppState.ddt.HasPendingItems()
        Catch ex As Exception
        End Try
        _configReady = AppState.ddt.IsReady()
        If _configReady Then
            _serviceAvailable = DataAccessHelper.ReadFlagFromQuery()
        End If
        _secondaryReady = AppState.ddt.IsReady()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Runs on the UI thread after DoWork, so the fields DoWork set are safe to read here.
        If _configReady Then
            Timer2.Enabled = True
            PngButton2.Enabled = True
            PngButton4.Enabled = True
            Timer1.Enabled = False
            Label8.Text = CStr(ResourceLookup.GetString(28402))
        Else
            Dim prompt As New PromptForm(CStr(ResourceLookup.GetString(28422)), CStr(ResourceLookup.GetString(16034)))
            prompt.TopMost = True
            Me.Focus()
            ' OK starts another probe and shows the tip animation again. Any other result stops
            ' the animation and re-enables only the settings button.
            If prompt.ShowDialog() = DialogResult.OK Then
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If Not BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.RunWorkerAsync()
                End If
                Timer1.Enabled = True
                Label8.Visible = True
                MyPanel3.Visible = True
            Else
                PngButton4.Enabled = True
                Timer1.Enabled = False
                Label8.Text = CStr(ResourceLookup.GetString(28452))
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Select Case _tipIndex
            Case 1
                Label8.Text = CStr(ResourceLookup.GetString(28472))
            Case 2
                Label8.Text = CStr(ResourceLookup.GetString(28492))
            Case 3
                Label8.Text = CStr(ResourceLookup.GetString(28038))
        End Select
        ' The index wraps from 3 back to 1, so the three tips repeat while Timer1 is enabled.
        _tipIndex = _tipIndex + 1
        If _tipIndex > 3 Then
            _tipIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Both branches validate in the same order: user name, password, empty code, code mismatch,
    ''' then credentials. The first failure writes its message to Label9.
    ''' </summary>
    Private Sub Login()
        Dim password As String, userName As String, offlinePassword As String, offlineUser As String
        Try
            If _serviceAvailable Then
                ' The value after AppState.dev, not the raw text, is checked for emptiness and
                ' passed to the database check.
                userName = CStr(AppState.dev(MyTextBox1.Text))
                password = CStr(AppState.dev(MyTextBox2.Text))
                If userName = "" Then
                    Label9.Visible = True
                    Label9.Text = CStr(ResourceLookup.GetString(28514))
                ElseIf password = "" Then
                    Label9.Visible = True
                    Label9.Text = CStr(ResourceLookup.GetString(28534))
                ElseIf MyTextBox3.Text.Trim() = "" Then
                    Label9.Visible = True
                    Label9.Text = CStr(ResourceLookup.GetString(28552))
                ElseIf CStr(_sessionToken).ToLower() <> MyTextBox3.Text.Trim().ToLower() Then
                    Label9.Visible = True
                    Label9.Text = CStr(ResourceLookup.GetString(28572))
                ElseIf DataAccessHelper.CheckRecordExists(userName, password) Then
                    ' The record is loaded and the credentials are stored in AppState before the
                    ' next form opens, so that form can read them.
                    AppState.CurrentUser = DataAccessHelper.LoadRecord(userName)
                    AppState.UserName = userName
                    AppState.UserPassword = password
                    Timer2.Enabled = False
                    Timer1.Enabled = False
                    ' CheckTrial chooses between FirstRunForm and the main form. The login form is
                    ' hidden before the next form is shown and closed after it.
                    If CheckTrial() Then
                        Me.Hide()
                        My.Forms.FirstRunForm.Show()
                        Me.Close()
                    Else
                        Me.Hide()
                        My.Forms.快递出账易综合版.Show()
                        Me.Close()
                    End If
                Else
                    Label9.Visible = True
                    Label9.Text = CStr(ResourceLookup.GetString(28592))
                    ' A rejected login gets a new code, so the next attempt needs the new code.
                    _sessionToken = GenerateCode(4)
                    DrawCode(CStr(_sessionToken))
                End If
            Else
                offlineUser = CStr(AppState.dev(MyTextBox1.Text))
                offlinePassword = CStr(AppState.dev(MyTextBox2.Text))
                If offlineUser = "" Then
                    Label9.Visible = True
                    Label9.Text = CStr(ResourceLookup.GetString(28514))
                ElseIf offlinePassword = "" Then
                    Label9.Visible = True
                    Label9.Text = CStr(ResourceLookup.GetString(28534))
                ElseIf MyTextBox3.Text.Trim() = "" Then
                    Label9.Visible = True
                    Label9.Text = CStr(ResourceLookup.GetString(28552))
                ElseIf CStr(_sessionToken).ToLower() <> MyTextBox3.Text.Trim().ToLower() Then
                    Label9.Visible = True
                    Label9.Text = CStr(ResourceLookup.GetString(28572))
                ElseIf Trim(MyTextBox1.Text) = CStr(ResourceLookup.GetString(28612)) And Trim(MyTextBox2.Text) = CStr(ResourceLookup.GetString(28626)) Then
                    AppState.UserName = offlineUser
                    AppState.UserPassword = offlinePassword
                    ' The fields of AppState.CurrentUser are filled from the same resource strings
                    ' used in the comparison, not loaded from a database.
                    CType(AppState.CurrentUser, WorkflowState).SecondText = ""
                    CType(AppState.CurrentUser, WorkflowState).IsReady = True
                    CType(AppState.CurrentUser, WorkflowState).ThirdText = CStr(ResourceLookup.GetString(28626))
                    CType(AppState.CurrentUser, WorkflowState).Note = ""
                    CType(AppState.CurrentUser, WorkflowState).FirstText = CStr(ResourceLookup.GetString(28612))
                    Timer2.Enabled = False
                    Timer1.Enabled = False
                    If CheckTrial() Then
                        Me.Hide()
                        My.Forms.FirstRunForm.Show()
                        Me.Close()
                    Else
                        Me.Hide()
                        My.Forms.快递出账易综合版.Show()
                        Me.Close()
                    End If
                Else
                    Label9.Visible = True
                    Label9.Text = CStr(ResourceLookup.GetString(28592))
                    _sessionToken = GenerateCode(4)
                    DrawCode(CStr(_sessionToken))
                End If
            End If
        Catch ex As Exception
            ' Any exception in either branch ends the attempt and shows its message; the code is
            ' not regenerated.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PngButton2_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton2.MouseClick
        Login()
    End Sub

    ''' <summary>
    ''' Runs the resource SQL on the connection the caller passes in; the connection is not opened
    ''' here. It returns True only when a row is read.
    ''' </summary>
    Private Function QueryServerTime(ByRef serverTime As DateTime, ByVal connection As MySqlConnection) As Boolean
        Dim result As Boolean
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim hasRow As Boolean
        Try
            Dim sql As String = CStr(ResourceLookup.GetString(16116))
            cmd = New MySqlCommand(sql, connection)
            reader = cmd.ExecuteReader()
            hasRow = reader.Read()
            If hasRow Then
                ' Column 0 of the first row must be readable as a DateTime.
                serverTime = reader.GetDateTime(0)
                reader.Close()
                result = True
            Else
                ' When there is no row, the local time is formatted with a resource pattern and
                ' parsed back, so serverTime still gets a value, and False is returned.
                serverTime = CDate(Format(Now, CStr(ResourceLookup.GetString(16046))))
                reader.Close()
                result = False
            End If
        Catch ex As Exception
            ' When the query throws, serverTime keeps the value it had on entry.
            result = False
        End Try
        Return result
    End Function

    Private Sub BackgroundWorker2_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        If AppState.ddt.HasChanges() Then
            ' WorkingDate is a property passed ByRef, so VB copies the value in and writes it back
            ' after the call. On False it is set from the local clock.
            If Not QueryServerTime(AppState.WorkingDate, CType(AppState.ddt.GetFirstValue(), MySqlConnection)) Then
                AppState.WorkingDate = CDate(Format(Now, CStr(ResourceLookup.GetString(16046))))
            End If
        Else
            ' When HasChanges is False, IsReady is called and its result is discarded.
            AppState.ddt.IsReady()
        End If
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        BackgroundWorker2.WorkerReportsProgress = True
        BackgroundWorker2.WorkerSupportsCancellation = True
        ' If the previous refresh is still running, that tick is skipped instead of queuing
        ' another run.
        If Not BackgroundWorker2.IsBusy Then
            BackgroundWorker2.RunWorkerAsync()
        End If
    End Sub

    Private Sub MyTextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyTextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Marking Enter as handled keeps it from being processed as a typed key. Focus then
            ' moves user name to password to code.
            e.Handled = True
            MyTextBox2.Focus()
        End If
    End Sub

    Private Sub MyTextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyTextBox2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            MyTextBox3.Focus()
        End If
    End Sub

    Private Sub MyTextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyTextBox3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            ' Enter in the code box logs in only when PngButton2 is enabled, which first happens
            ' after a successful probe. This matches the button.
            If PngButton2.Enabled Then
                Login()
            End If
        End If
    End Sub

    Private Function CheckTrial() As Boolean
        Dim result As Boolean
        Dim info As String
        Dim isEmpty As Boolean
        Try
            Dim item As New at.DataItem
            ' The item is read from StoreHelper.fce with a resource key. An empty fbw, or one
            ' equal to resource 12904, returns True without calling dfg.
            item = CType(au.StoreHelper.fce(ResourceLookup.GetString(12894)), at.DataItem)
            isEmpty = item.fbw = "" Or item.fbw = CStr(ResourceLookup.GetString(12904))
            If isEmpty Then
                result = True
            Else
                info = CStr(AppState.dfg())
                ' AppState.dfg() is tested the same way: empty or equal to resource 12904 gives
                ' True.
                isEmpty = info = "" Or info = CStr(ResourceLookup.GetString(12904))
                If isEmpty Then
                    result = True
                Else
                    result = False
                End If
            End If
        Catch ex As Exception
            ' An exception returns False, so Login opens the main form instead of FirstRunForm.
            result = False
        End Try
        Return result
    End Function
End Class
End Namespace
