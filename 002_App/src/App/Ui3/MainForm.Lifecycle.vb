' Drives a form that binds a data table to a grid through a background worker while a progress
' indicator is shown, and fills a list from pending state. Load subscribes to application-wide
' progress and status events, applies localized captions, then starts the worker. DoWork marshals
' back to the UI thread to bind the grid, and completion fills the list, hides the indicator and
' sizes the grid columns. FormClosing removes the two subscriptions Load added and clears a flag
' on another form's pending item.
Namespace App.Ui3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnExcel As System.Windows.Forms.Button
    Private WithEvents txtcha623 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtWholeNumber As System.Windows.Forms.Button
    Friend WithEvents txtIndistinct As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNotOpposite As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNotOpposite供 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl模糊 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ProgressIndicator1 As Utilities2.ProgressIndicator
    Friend WithEvents dgv_Master As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Read by ProcessItems as a one-dimensional object array, and only while _isScanning is True.
    ''' </summary>
    Private _pendingState As Object
    Private _isScanning As Boolean
    ''' <summary>
    ''' Passed to HandleDataTableLoaded as the table bound to dgv_Master.
    ''' </summary>
    Private _pendingResult As Object
    Private _components As System.ComponentModel.IContainer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

    Public Sub New()
        InitializeLayout()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        AddHandler Me.Load, AddressOf HandleFormLoad
        AddHandler Me.FormClosing, AddressOf HandleFormClosing
        AddHandler Me.BackgroundWorker1.DoWork, AddressOf HandleDoWork
        AddHandler Me.BackgroundWorker1.RunWorkerCompleted, AddressOf HandleImportCompleted
    End Sub

    Friend Shared Function GetThemeColor() As System.Drawing.Color
        Return System.Drawing.Color.White
    End Function

    Private Sub HandleFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        My.Forms.快递出账易综合版._pendingItem._secondTabBound = False
        ' These removals mirror the AddHandler calls in HandleFormLoad, so the application-wide
        ' event source stops calling into this closed form.
        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf HandleProgressPercent
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf HandleStatusText
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As System.EventArgs)
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf HandleProgressPercent
        ApplyResources()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf HandleStatusText
        DoNothing()
        ' The indicator must sit in Panel2 before BringToFront, so it is raised within that panel.
        ProgressIndicator1.Parent = Panel2
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws while a run is active, so a busy worker leaves the indicator
        ' untouched and no second run starts.
        If BackgroundWorker1.IsBusy Then
            Return
        End If
        ProgressIndicator1.Value = 0
        ProgressIndicator1.Text = ""
        ProgressIndicator1.BringToFront()
        ProgressIndicator1.Visible = True
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The percent value is ignored, and each progress notification re-reads every caption from
    ''' LanguageStrings.
    ''' </summary>
    Private Sub HandleProgressPercent(percent As Integer)
        ApplyResources()
    End Sub

    ''' <summary>
    ''' Captions come from fixed positions in the shared LanguageStrings, so changing an index
    ''' changes which text a control shows.
    ''' </summary>
    Private Sub ApplyResources()
        Me.Text = Application2.AppState.LanguageStrings(62)
        ListView1.Columns(0).Text = Application2.AppState.LanguageStrings(64)
        Label2.Text = Application2.AppState.LanguageStrings(65)
        Label3.Text = Application2.AppState.LanguageStrings(66)
        LabelSeparator.Text = Application2.AppState.LanguageStrings(67)
        Label4.Text = Application2.AppState.LanguageStrings(68)
        lbl模糊.Text = Application2.AppState.LanguageStrings(69)
        txtNotOpposite供.Text = Application2.AppState.LanguageStrings(70)
        txtNotOpposite.Text = Application2.AppState.LanguageStrings(71)
        Button1.Text = Application2.AppState.LanguageStrings(72)
        txtWholeNumber.Text = Application2.AppState.LanguageStrings(73)
        txtcha625.Text = Application2.AppState.LanguageStrings(74)
        txtcha623.Text = Application2.AppState.LanguageStrings(75)
        btnExcel.Text = Application2.AppState.LanguageStrings(5)
        btn详细.Text = Application2.AppState.LanguageStrings(48)
        Label1.Text = Application2.AppState.LanguageStrings(55)
    End Sub

    Private Sub DoNothing()
    End Sub

    Private Sub HandleStatusText(text As String)
        DoNothing()
    End Sub

    Private Sub HandleImportCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ProcessItems()
        ProgressIndicator1.Visible = False
        ' Widths apply to the first five columns in order. If the grid has fewer, the exception is
        ' caught and the widths set before it stay.
        Try
            dgv_Master.Columns(0).Width = 70
            dgv_Master.Columns(1).Width = 250
            dgv_Master.Columns(2).Width = 160
            dgv_Master.Columns(3).Width = 160
            dgv_Master.Columns(4).Width = 160
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch. It is emptied first, and it stays empty when _isScanning is
    ''' False.
    ''' </summary>
    Private Sub ProcessItems()
        Dim i As Long
        ListView1.Items.Clear()
        Try
            If _isScanning Then
                ' UBound is late-bound on the Object field, so a three-item array gives i from 0
                ' to 2. A failure, such as the field not being an array, is caught and keeps the
                ' items added so far.
                For i = 0 To UBound(_pendingState, 1)
                    ListView1.Items.Add(CStr(CType(_pendingState, Object())(CInt(i))))
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HandleDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Invoke blocks the worker thread until HandleDataTableLoaded has run on the UI thread.
        ' The grid is therefore bound before RunWorkerCompleted sizes its columns.
        Me.Invoke(New System.EventHandler(AddressOf HandleDataTableLoaded), New Object() {_pendingResult, EventArgs.Empty})
    End Sub

    Private Sub HandleWorkerFinished(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ProgressIndicator1.Visible = False
    End Sub

    Private Sub HandleDataTableLoaded(table As System.Data.DataTable, e As System.EventArgs)
        dgv_Master.DataSource = table
        Label5.Text = CStr(dgv_Master.RowCount)
    End Sub
End Class
End Namespace
