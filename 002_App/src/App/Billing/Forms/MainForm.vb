' Loads a list of rows for the date range in StartDatePicker and EndDatePicker, shows each row
' with its current and previous value and a status, and fills ResultGrid with detail rows for the
' item the user clicks. Work runs on two BackgroundWorker instances from GetStateOne and
' GetStateTwo. The DoWork-shaped methods LoadRowItems and SearchRowItems fill _rowItems and
' _isInitialized, and PopulateResultsList turns those into FileListView rows on completion. A
' click caches the clicked row's text in _cachedTag for the second worker. _contextValue and
' _pendingTag carry the picker controls into the helper calls.
Imports System.ComponentModel
Namespace App.Billing.Forms
Partial Class MainForm
    Inherits Form

    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Declared as Object but holds a String array, which later code reads through DirectCast to
    ''' Object(); array covariance lets a String() pass that cast.
    ''' </summary>
    Private _rowItems As Object
    ''' <summary>
    ''' Result flag from the last load or search; when False, PopulateResultsList leaves
    ''' FileListView empty.
    ''' </summary>
    Private _isInitialized As Boolean
    ''' <summary>
    ''' Text of the second column of the clicked row, used as the query input for InvokeHelperXpv.
    ''' </summary>
    Private _cachedTag As Object
    ''' <summary>
    ''' Holds the picker control itself, not its date, so helpers read whatever the picker shows
    ''' when they run.
    ''' </summary>
    Private _contextValue As Object
    Private _pendingTag As Object
    Private _components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub HandleFormClosing(ByVal e As Object, ByVal o As System.Windows.Forms.FormClosingEventArgs)
        My.Forms.快递出账易综合版._firstValue.ConfigSaved = False
        ExportWithOptions(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf OnItemProgress))
        InvokeEmlOnHost(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf OnMessageReceived))
    End Sub

    Private Sub HandleFormLoad(ByVal e As Object, ByVal o As System.EventArgs)
        Dim dateValue As DateTime
        InvokeEmnOnHost(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf OnItemProgress))
        ResetState()
        InvokeEmkOnHost(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf OnMessageReceived))
        PrepareSession()
        AddItemToList(ProgressBar1, ContentPanel)
        ' Formats the start date with a resource format string and parses it back, so dateValue
        ' keeps only what that format keeps; the next two lines append further resource text to
        ' its string form to build the start and end values.
        dateValue = CDate(Format(StartDatePicker.Value, LookupResource(25520)))
        StartDatePicker.Value = CDate(CStr(dateValue) & LookupResource(26108))
        EndDatePicker.Value = CDate(CStr(dateValue) & LookupResource(26130))
        _contextValue = StartDatePicker
        _pendingTag = EndDatePicker
    End Sub

    ''' <summary>
    ''' The progress value is ignored; any report just reruns ResetState.
    ''' </summary>
    Private Sub OnItemProgress(ByVal value As Integer)
        ResetState()
    End Sub

    Private Sub OnMessageReceived(ByVal message As String)
        PrepareSession()
    End Sub

    Private Sub OnDataTableChanged(ByVal e As System.Data.DataTable, ByVal o As System.EventArgs)
        ResultGrid.DataSource = e
        ' Shows the bound row count, e.g. a 12-row table gives "12".
        SubtitleLabel.Text = CStr(ResultGrid.Rows.Count)
    End Sub

    Private Sub OnSessionStarted(ByVal e As Object, ByVal o As System.EventArgs)
        GetStateOne(Me).WorkerReportsProgress = True
        GetStateOne(Me).WorkerSupportsCancellation = True
        ' A click while the worker is busy is dropped, not queued.
        If Not GetStateOne(Me).IsBusy Then
            _contextValue = StartDatePicker
            _pendingTag = EndDatePicker
            SetLongValue(ProgressBar1, 0L)
            SetAlternateTextValue(ProgressBar1, LookupResource(26188))
            ClearItemListState(ProgressBar1)
            ProgressBar1.Visible = True
            ' One-element placeholder that the DoWork method replaces with its own array.
            _rowItems = New String(0) {}
            GetStateOne(Me).RunWorkerAsync()
        End If
    End Sub

    Private Sub PopulateResultsList(ByVal e As Object, ByVal o As System.ComponentModel.RunWorkerCompletedEventArgs)
        FileListView.Items.Clear()
        If _isInitialized Then
            ' UBound is late-bound on Object and inclusive, so a 3-element array gives i = 0, 1,
            ' 2.
            For i As Long = 0 To UBound(_rowItems, 1)
                ' Lets the form repaint and handle other events while the rows are built on the UI
                ' thread.
                Application.DoEvents()
                ' Columns are: blank, row text, current value, previous value, status.
                Dim listview1Item As New ListViewItem("")
                listview1Item.SubItems.Add(DirectCast(_rowItems, Object())(CInt(i)))
                ' This new instance is replaced by the helper's result on the next line.
                Dim pc_shopping As New z.ChartDataRecord
                pc_shopping = InvokeHelperXpy(DirectCast(_rowItems, Object())(CInt(i)), _contextValue, _pendingTag)
                listview1Item.SubItems.Add(CStr(pc_shopping.CurrentValue))
                listview1Item.SubItems.Add(CStr(pc_shopping.PreviousValue))
                If IsValidValue(DirectCast(_rowItems, Object())(CInt(i))) Then
                    listview1Item.SubItems.Add(LookupResource(13134))
                Else
                    listview1Item.SubItems.Add(LookupResource(12904))
                End If
                FileListView.Items.Add(listview1Item)
            Next
        End If
        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Exceptions are swallowed, so a failure partway leaves the earlier items checked.
    ''' </summary>
    Private Sub SelectAllItems(ByVal e As Object, ByVal o As LinkLabelLinkClickedEventArgs) Handles SiteLinkLabel.LinkClicked
        Try
            For i As Integer = 0 To FileListView.Items.Count - 1
                FileListView.Items(i).Checked = True
            Next
        Catch erro As System.Exception
        End Try
    End Sub

    Private Sub DeselectAllItems(ByVal e As Object, ByVal o As LinkLabelLinkClickedEventArgs) Handles HelpLinkLabel.LinkClicked
        Try
            For i As Integer = 0 To FileListView.Items.Count - 1
                FileListView.Items(i).Checked = False
            Next
        Catch erro As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each item flips on its own, so a mixed selection becomes its complement.
    ''' </summary>
    Private Sub ToggleItemSelection(ByVal e As Object, ByVal o As LinkLabelLinkClickedEventArgs)
        Try
            For i As Integer = 0 To FileListView.Items.Count - 1
                FileListView.Items(i).Checked = Not FileListView.Items(i).Checked
            Next
        Catch erro As System.Exception
        End Try
    End Sub

    Private Sub HandleGridMouseUp(ByVal e As Object, ByVal o As System.Windows.Forms.MouseEventArgs)
        If FileListView.SelectedItems.Count <> 0 Then
            ' SubItems(1) is the row text written by PopulateResultsList; only the first selected
            ' item is used.
            _cachedTag = FileListView.SelectedItems(0).SubItems(1).Text
            GetStateTwo(Me).WorkerReportsProgress = True
            GetStateTwo(Me).WorkerSupportsCancellation = True
            If Not GetStateTwo(Me).IsBusy Then
                SetLongValue(ProgressBar1, 0L)
                SetAlternateTextValue(ProgressBar1, LookupResource(26188))
                ClearItemListState(ProgressBar1)
                ProgressBar1.Visible = True
                GetStateTwo(Me).RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub StartBackgroundWork(ByVal e As Object, ByVal o As System.ComponentModel.DoWorkEventArgs)
        ' The helper call runs on the worker thread; only handing over its result goes through the
        ' UI thread, as the EventHandler's sender, with EventArgs.Empty.
        Me.Invoke(New EventHandler(AddressOf OnDataTableChanged), New Object() {InvokeHelperXpv(_cachedTag, _contextValue, _pendingTag), EventArgs.Empty})
    End Sub

    Private Sub LoadRowItems(ByVal e As Object, ByVal o As System.ComponentModel.DoWorkEventArgs)
        Dim rows As String() = New String(0) {}
        ' The Boolean result decides whether PopulateResultsList shows anything, and rows replaces
        ' the placeholder array.
        _isInitialized = Database2.DataAccess16.ReadStringRows(rows, _contextValue, _pendingTag)
        _rowItems = rows
    End Sub

    Private Sub SearchRowItems(ByVal e As Object, ByVal o As System.ComponentModel.DoWorkEventArgs)
        Dim rows As String() = New String(0) {}
        ' Like LoadRowItems, but it also passes the trimmed PathTextBox text and uses the pickers
        ' directly instead of the fields.
        _isInitialized = Database2.DataAccess16.InsertParameterizedRow(Trim(PathTextBox.Text), rows, StartDatePicker, EndDatePicker)
        _rowItems = rows
    End Sub

    Private Sub FinishBackgroundWork(ByVal e As Object, ByVal o As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Only hides the progress bar; no result is read here.
        ProgressBar1.Visible = False
    End Sub
End Class
End Namespace
