' Runs the start-up sequence as a timer-driven state machine, with HlID as the current step. Each
' tick disables the timer, does one step, and re-enables the timer unless the process ends or the
' form closes. Step 2 starts three background workers. Each worker's completion handler advances
' HlID, so steps 3 to 5 only re-tick until all three have finished. Results the workers leave in
' hardwareId, userName, serverName and the shared Application2.AppState arrays are then combined
' into AppState strings before the 登录 form is shown.
Imports System.Runtime.InteropServices

Namespace ar
    Partial Friend Class MainForm
        Inherits App.Forms9.SkinForm

        ''' <summary>
        ''' Current step of Timer1_Tick. The tick handler and the three RunWorkerCompleted handlers
        ''' all advance it.
        ''' </summary>
        Private HlID As Long = 0
        ''' <summary>
        ''' Set on BackgroundWorker1's thread and read as an ANSI string only after that worker
        ''' completes.
        ''' </summary>
        Private hearIdPtr As IntPtr
        ''' <summary>
        ''' Stays unset until the first 17-character token is found. Step 6 ends the process if it
        ''' is still empty.
        ''' </summary>
        Private hardwareId As String
        Private userName As String
        Private serverName As String
        Private expectedValue1 As String
        Private expectedValue2 As String

        Private Declare Function HearID32 Lib "QueryInformation32.dll" () As IntPtr

        ''' <summary>
        ''' Runs the bootstrapper once, before this form type is first used.
        ''' </summary>
        Shared Sub New()
            Startup2.Bootstrapper.Initialize()
        End Sub

        Private Shared Function GetResourceString(ByVal id As Integer) As String
            Return CStr(Localization3.ResourceLookup.GetString(id))
        End Function

        ''' <summary>
        ''' A failure in the audio check is swallowed, so the timer still starts and the sequence
        ''' runs either way.
        ''' </summary>
        Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Me.CanMove = False
            Me.Label2.Text = GetResourceString(13666)
            Try
                ' A nonzero result sets the shared flag, and only then is y.UpdateChecker.dbm
                ' called.
                Application2.AppState.dde = t.AudioConfig.cno(44100, 32, t.AudioConfig.AudioChannel.None) <> 0
                If Application2.AppState.dde Then
                    y.UpdateChecker.dbm()
                Else
                    Me.Label3.Text = GetResourceString(13704)
                End If
            Catch ex As Exception
            End Try
            Me.Timer1.Enabled = True
        End Sub

        Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
            ' Stopping the timer first keeps a slow step from being re-entered by the next tick.
            Me.Timer1.Enabled = False
            Select Case HlID
                Case 0
                    Me.Label3.Text = GetResourceString(13574)
                    Application2.AppState.dek()
                    HlID += 1
                    Me.Timer1.Enabled = True
                Case 1
                    Me.Label3.Text = GetResourceString(13728)
                    ' Both values must match their expected strings. If either differs, the form
                    ' hides, shows a modal message and ends the process.
                    If u.ValueConverter.cwd(Application.StartupPath & GetResourceString(13756)) <> expectedValue1 Or u.ValueConverter.cwd(Application.StartupPath & GetResourceString(13806)) <> expectedValue2 Then
                        Me.Hide()
                        Dim m As New App.Dialogs.DraggableForm(GetResourceString(13840), GetResourceString(3332))
                        m.StartPosition = FormStartPosition.CenterScreen
                        m.ShowDialog()
                        End
                    Else
                        HlID += 1
                        Me.Timer1.Enabled = True
                    End If
                Case 2
                    Me.Label3.Text = GetResourceString(13872)
                    ' Each worker is started only if idle, so a repeated tick cannot start one
                    ' twice.
                    Me.BackgroundWorker1.WorkerReportsProgress = True
                    Me.BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not Me.BackgroundWorker1.IsBusy Then
                        Me.BackgroundWorker1.RunWorkerAsync()
                    End If
                    Me.BackgroundWorker2.WorkerReportsProgress = True
                    Me.BackgroundWorker2.WorkerSupportsCancellation = True
                    If Not Me.BackgroundWorker2.IsBusy Then
                        Me.BackgroundWorker2.RunWorkerAsync()
                    End If
                    Me.BackgroundWorker3.WorkerReportsProgress = True
                    Me.BackgroundWorker3.WorkerSupportsCancellation = True
                    If Not Me.BackgroundWorker3.IsBusy Then
                        Me.BackgroundWorker3.RunWorkerAsync()
                    End If
                    HlID += 1
                    Me.Timer1.Enabled = True
                ' Steps 3 to 5 wait. The three completion handlers each add one, moving HlID from
                ' 3 to 6, and only then does step 6 run.
                Case 3
                    Me.Label3.Text = GetResourceString(13872)
                    Me.Timer1.Enabled = True
                Case 4
                    Me.Label3.Text = GetResourceString(13872)
                    Me.Timer1.Enabled = True
                Case 5
                    Me.Label3.Text = GetResourceString(13872)
                    Me.Timer1.Enabled = True
                Case 6
                    If hardwareId = "" Then
                        Me.Hide()
                        Dim m As New App.Dialogs.DraggableForm(GetResourceString(13898), GetResourceString(3332))
                        m.StartPosition = FormStartPosition.CenterScreen
                        m.ShowDialog()
                        End
                    Else
                        ' Joins hardware id, user name and server name with the same resource
                        ' separator used for the key list below.
                        Application2.AppState.dco = hardwareId & GetResourceString(13920) & userName & GetResourceString(13920) & serverName
                    End If
                    Dim keyCount As Integer = 0
                    Try
                        ' Builds every pairing of dcr and dcs from index 1, with index 0 skipped,
                        ' into dcq(1..n). For example, upper bounds of 2 and 3 give keyCount 6. If
                        ' either bound is 0, the inner or outer loop runs zero times and dcq is
                        ' left unchanged.
                        If UBound(Application2.AppState.dcr) > 0 Or UBound(Application2.AppState.dcs) > 0 Then
                            For i As Integer = 1 To UBound(Application2.AppState.dcr)
                                For k As Integer = 1 To UBound(Application2.AppState.dcs)
                                    keyCount += 1
                                    ReDim Preserve Application2.AppState.dcq(keyCount)
                                    Application2.AppState.dcq(keyCount) = Application2.AppState.dcr(i) & GetResourceString(13920) & userName & GetResourceString(13920) & Application2.AppState.dcs(k)
                                Next
                            Next
                        End If
                    Catch ex As Exception
                    End Try
                    HlID += 1
                    Me.Timer1.Enabled = True
                Case 7
                    Me.Label3.Text = GetResourceString(13926)
                    ' Stores the converted resource value for later use from AppState.
                    Application2.AppState.dcp = u.ValueConverter.cwe(GetResourceString(13950))
                    HlID += 1
                    Me.Timer1.Enabled = True
                ' Hides this form before showing the next one, then closes it, so the splash does
                ' not stay on screen.
                Case 8
                    Me.Hide()
                    My.Forms.登录.Show()
                    Me.Close()
            End Select
        End Sub

#Region "HearID"
        ''' <summary>
        ''' Calls the native library and resolves the first address of the local host. Both run off
        ''' the UI thread.
        ''' </summary>
        Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            Dim hostname As String
            Dim ipadd As Net.IPAddress '-->IP地址结构
            hearIdPtr = HearID32()
            hostname = Net.Dns.GetHostName
            ipadd = Net.Dns.GetHostByName(hostname).AddressList.GetValue(0) 'Dns-->主机名
            Application2.AppState.dct = ipadd.ToString
        End Sub

        ''' <summary>
        ''' Runs on the UI thread, so the HlID increment at the end does not race the other
        ''' handlers.
        ''' </summary>
        Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            Try
                Dim aa001 As String = Marshal.PtrToStringAnsi(hearIdPtr)
                ' The native string is split on '|'. Only tokens exactly 17 characters long are
                ' used.
                Dim Num() As String = aa001.Split("|"c)

                Dim i As Integer
                For i = 0 To Num.Length - 1
                    ' The first non-empty 17-character token becomes hardwareId and is published
                    ' as AppState.MachineCode. Later tokens do not replace it.
                    If Num(i) <> "" And Len(Num(i)) = 17 And hardwareId = "" Then
                        hardwareId = Num(i)
                        Application2.AppState.MachineCode = hardwareId
                    End If
                    Try
                        If Len(Num(i)) = 17 Then
                            ' Each 17-character token is appended to dcr unless it equals resource
                            ' 13994. A failure on a single token is ignored, and the loop goes on.
                            If Num(i) <> GetResourceString(13994) Then
                                ReDim Preserve Application2.AppState.dcr(UBound(Application2.AppState.dcr) + 1)
                                Application2.AppState.dcr(UBound(Application2.AppState.dcr)) = Num(i)
                            End If
                        End If
                    Catch ex1 As Exception
                    End Try
                Next
            Catch ex As Exception
                ' A failure reading or splitting the native result, such as an empty pointer,
                ' shows a modal message and ends the process.
                Me.Hide()
                Dim m As New App.Dialogs.DraggableForm(GetResourceString(14032), GetResourceString(3332))
                m.StartPosition = FormStartPosition.CenterScreen
                m.ShowDialog()
                End
            End Try
            Me.HlID += 1
        End Sub

        Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
            ' Runs on a worker thread. The result is read in step 6, after the completion handler
            ' has advanced HlID.
            userName = Application2.AppState.det()
        End Sub

        Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
            Me.HlID += 1
        End Sub

        Private Sub BackgroundWorker3_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
            ' Same pattern as BackgroundWorker2: the value is read in step 6 only after all three
            ' completions are counted.
            serverName = Application2.AppState.deu()
        End Sub

        Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
            Me.HlID += 1
        End Sub
#End Region
    End Class
End Namespace
