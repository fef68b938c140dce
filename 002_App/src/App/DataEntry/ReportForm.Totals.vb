' Runs a report form that loads record keys on a background worker, then totals three figures per
' key into a list view once the worker finishes. Load attaches progress and status listeners,
' presets two date pickers from the current date, and stores them as the query bounds; closing
' detaches the same listeners. Export and Load each reset the shared _items, _cachedRecords and
' _isDirty state before starting their worker. One of ReadRangeKeys, ReadAllKeys or SearchKeys
' fills _items and _hasPendingRows, and HandleWorkerCompleted reads both.
Namespace App.DataEntry
Partial Class ReportForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents MyProgress1 As Utilities2.ProgressIndicator

    Private Sub HandleFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        ' Clears _setupCompleted on the wizard form reached through the shared data source's
        ' billing item, then removes the two listeners that HandleFormLoad attached.
        CType(CType(GetBillingItem(GetSharedDataSource()), App.Ui.快递出账易综合版)._lastValue, Wizard.WizardForm)._setupCompleted = False
        DetachChangeListener(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf HandleProgressTick))
        DetachErrorListener(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf HandleStatusMessage))
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        ' The progress listener is attached before the first RefreshFormData, and the status
        ' listener before ResetFormState.
        AttachChangeListener(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf HandleProgressTick))
        RefreshFormData(Me)
        AttachErrorListener(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf HandleStatusMessage))
        ResetFormState(Me)

        Dim result As System.DateTime
        ' Formats the picker's value with one resource pattern and parses it back, giving a base
        ' value that both pickers then build on.
        result = CDate(Format(DateTimePicker2.Value, ResolveResource(25520)))
        ' Appends different resource suffixes to the same base text, so the two pickers share the
        ' base and differ only by suffix.
        DateTimePicker2.Value = CDate(CStr(result) & ResolveResource(26108))
        DateTimePicker3.Value = CDate(CStr(result) & ResolveResource(26130))
        ' Stores the picker controls themselves, which are later passed to the database helpers
        ' and ExecuteQueryWithArgs.
        _activeFilter = DateTimePicker2
        _sortOrder = DateTimePicker3
    End Sub

    Private Sub HandleProgressTick(ByVal value As Integer)
        ' The tick value is ignored, and each tick triggers a full RefreshFormData.
        RefreshFormData(Me)
    End Sub

    Private Sub ClearPendingState()

    End Sub

    Private Sub ReleaseResources()

    End Sub

    Private Sub HandleStatusMessage(ByVal message As String)
        ' The message text is ignored, and any status message resets the form state.
        ResetFormState(Me)
    End Sub

    Private Sub HandleDataTableLoaded(ByVal table As DataTable, ByVal e As EventArgs)
        Me.DataGridView1.DataSource = table
        ' RowCount includes the grid's new-row placeholder when adding rows is allowed.
        Label4.Text = CStr(Me.DataGridView1.RowCount)
    End Sub

    Private Sub HandleExportClick(sender As Object, e As EventArgs) Handles Button1.Click
        GetFormInternalValue(Me).WorkerReportsProgress = True
        GetFormInternalValue(Me).WorkerSupportsCancellation = True
        ' Export checks only the internal worker, while Load requires both workers to be idle.
        If Not GetFormInternalValue(Me).IsBusy Then
            _activeFilter = DateTimePicker2
            _sortOrder = DateTimePicker3
            ' Export clears _isDirty, whereas HandleLoadClick sets it.
            _isDirty = False
            _cachedRecords = ""
            InvokeSinkValue(MyProgress1, 0L)
            InvokeSinkMessage(MyProgress1, ResolveResource(26188))
            StartSink(MyProgress1)
            MyProgress1.Visible = True
            ' A fresh one-element array replaces the previous keys before the worker starts,
            ' because DoWork passes _items to the helper.
            _items = New String(0) {}
            GetFormInternalValue(Me).RunWorkerAsync()
        End If
    End Sub

    Private Sub HandleWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ListView1.Items.Clear()
        ' The list and the totals are built only when the worker's helper returned True.
        If _hasPendingRows Then
            Dim total As Metrics.Vector3
            total = New Metrics.Vector3()
            ' A click during DoEvents may replace _items, so the loop keeps the array it started on.
            Dim items As Object = _items
            For i As Long = 0 To UBound(items, 1)
                Application.DoEvents()
                Dim lvi = New ListViewItem(CStr(items(i)))
                Dim innerTotal As Metrics.Vector3
                innerTotal = New Metrics.Vector3()
                innerTotal = CType(ExecuteQueryWithArgs(items(i), _activeFilter, _sortOrder), Metrics.Vector3)
                lvi.SubItems.Add(CStr(innerTotal.X))
                lvi.SubItems.Add(CStr(innerTotal.Y))
                lvi.SubItems.Add(CStr(innerTotal.Z))
                ' The fourth column is Y minus Z; for example, X=3, Y=10, Z=4 shows 6, and each
                ' row's X, Y and Z are also added to the running totals.
                lvi.SubItems.Add(CStr(innerTotal.Y - innerTotal.Z))
                total.X += innerTotal.X
                total.Y += innerTotal.Y
                total.Z += innerTotal.Z
                ListView1.Items.Add(lvi)
            Next
            Label3.Text = CStr(total.X)
            Label5.Text = CStr(total.Y)
            Label7.Text = CStr(total.Z)
            Label10.Text = CStr(total.Y - total.Z)
        End If
        Try
            ' Setting the width throws when the grid has no columns, and that exception is
            ' discarded so the progress indicator below is still hidden.
            Me.DataGridView1.Columns(0).Width = 50
        Catch ex As Exception
        End Try
        MyProgress1.Visible = False
        _isCanceled = True
    End Sub

    Private Sub HandleLoadClick(sender As Object, e As EventArgs)
        GetFormOwnedValue(Me).WorkerReportsProgress = True
        GetFormOwnedValue(Me).WorkerSupportsCancellation = True
        ' Both workers must be idle, so Load never overlaps a running export.
        If Not GetFormInternalValue(Me).IsBusy And Not GetFormOwnedValue(Me).IsBusy Then
            _isDirty = True
            _cachedRecords = ""
            InvokeSinkValue(MyProgress1, 0L)
            InvokeSinkMessage(MyProgress1, ResolveResource(26188))
            StartSink(MyProgress1)
            MyProgress1.Visible = True
            _items = New String(0) {}
            GetFormOwnedValue(Me).RunWorkerAsync()
        End If
    End Sub

    Private Sub ReadRangeKeys(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Clearing the flag first means that if the helper throws, the completion handler still
        ' sees False and builds no rows.
        _hasPendingRows = False
        _hasPendingRows = Global.Database.DatabaseHelper.ReadRecordValues(_items, _activeFilter, _sortOrder)
    End Sub

    Private Sub ReadAllKeys(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        _hasPendingRows = False
        _hasPendingRows = Global.Database.DatabaseHelper.ReadStringRows(_items)
    End Sub

    Private Sub SearchKeys(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        _hasPendingRows = False
        ' The search text is trimmed before it is passed to the helper along with the stored
        ' picker bounds.
        _hasPendingRows = Global.Database.DatabaseHelper.FetchRecordValues(Trim(TextBox2.Text), _items, _activeFilter, _sortOrder)
    End Sub
End Class
End Namespace
