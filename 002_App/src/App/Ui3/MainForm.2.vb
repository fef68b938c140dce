Namespace App.Ui3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button6 As System.Windows.Forms.Button
    Private WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents MyProgress1 As Utilities2.ProgressIndicator
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Private _pendingState As Object
    Private _isScanning As Boolean
    Private _pendingResult As Object

    Private Sub HandleFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        ' The casts require the main form to be App.Ui.快递出账易综合版 and its _pendingItem to be
        ' App.Designer.Forms.MainForm, or closing throws InvalidCastException.
        CType(My.Forms.快递出账易综合版._pendingItem, App.Designer.Forms.MainForm)._secondTabBound = False
        ' Pairs with the AddHandler calls in HandleFormLoad, so each load adds one subscription
        ' and each close removes it, leaving no handler pointing at this closed form.
        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf HandleProgressPercent
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf HandleStatusText
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As System.EventArgs)
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf HandleProgressPercent
        ApplyResources()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf HandleStatusText
        DoNothing()
        ' The indicator must sit in Panel3 before BringToFront, so it is raised within that panel.
        MyProgress1.Parent = Panel3
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws InvalidOperationException while the worker is busy, so a running
        ' load is left alone and the indicator keeps its state.
        If BackgroundWorker1.IsBusy Then
            Return
        End If
        MyProgress1.Value = 0
        MyProgress1.Text = ""
        MyProgress1.BringToFront()
        MyProgress1.Visible = True
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Any progress change re-applies all captions, and the percent value is not used.
    ''' </summary>
    Private Sub HandleProgressPercent(percent As Integer)
        ApplyResources()
    End Sub

    Private Sub ApplyResources()
        ' The LanguageStrings indices are fixed positions, and some (5, 48, 55) are shared with
        ' captions elsewhere.
        Me.Text = Application2.AppState.LanguageStrings(62)
        ListView1.Columns(0).Text = Application2.AppState.LanguageStrings(64)
        Label4.Text = Application2.AppState.LanguageStrings(65)
        Label3.Text = Application2.AppState.LanguageStrings(66)
        Label7.Text = Application2.AppState.LanguageStrings(67)
        Label5.Text = Application2.AppState.LanguageStrings(68)
        Label6.Text = Application2.AppState.LanguageStrings(69)
        Button1.Text = Application2.AppState.LanguageStrings(70)
        Button2.Text = Application2.AppState.LanguageStrings(71)
        Button3.Text = Application2.AppState.LanguageStrings(72)
        Button4.Text = Application2.AppState.LanguageStrings(73)
        Button7.Text = Application2.AppState.LanguageStrings(74)
        Button5.Text = Application2.AppState.LanguageStrings(75)
        Button6.Text = Application2.AppState.LanguageStrings(5)
        Button8.Text = Application2.AppState.LanguageStrings(48)
        Label2.Text = Application2.AppState.LanguageStrings(55)
    End Sub

    Private Sub DoNothing()
    End Sub

    Private Sub HandleStatusText(text As String)
        DoNothing()
    End Sub

    Private Sub HandleImportCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ProcessItems()
        MyProgress1.Visible = False
        Try
            ' If the grid has fewer than five columns, widths stop at the first missing one and
            ' the rest are skipped.
            DataGridView1.Columns(0).Width = 70
            DataGridView1.Columns(1).Width = 250
            DataGridView1.Columns(2).Width = 160
            DataGridView1.Columns(3).Width = 160
            DataGridView1.Columns(4).Width = 160
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ProcessItems()
        Dim i As Long
        ListView1.Items.Clear()
        Try
            ' _pendingState must be a one-dimensional array; otherwise the exception is swallowed
            ' and the list stays empty.
            If _isScanning Then
                For i = 0 To UBound(_pendingState, 1)
                    ListView1.Items.Add(CStr(CType(_pendingState, Object())(CInt(i))))
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HandleDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Runs on the worker thread, so Invoke moves the call to the UI thread and waits for it to
        ' return.
        Me.Invoke(New System.EventHandler(AddressOf ShowWorkResult), New Object() {_pendingResult})
    End Sub

    Private Sub HandleWorkerFinished(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyProgress1.Visible = False
    End Sub

    Private Sub HandleDataTableLoaded(table As System.Data.DataTable, e As System.EventArgs)
        DataGridView1.DataSource = table
        ' RowCount includes the new-row placeholder when the grid allows adding rows.
        Label1.Text = CStr(DataGridView1.RowCount)
    End Sub
End Class
End Namespace
