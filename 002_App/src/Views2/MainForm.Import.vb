' Loads rows from a chosen or dropped file into RecordGrid and writes them to the database through
' the DataAccess4.MySqlGateway wrappers defined at the end of the class. BrowseFile and
' HandleFileDrop both load the file with ExportHelper.LoadExcelIntoGrid and check the grid headers
' with ValidateInputs. They then run LoadRecord, which walks the grid rows and either updates or
' adds a record for each one, and finally starts RowSourceWorker. SaveRecord2 makes a similar pass
' over rows read by DatabaseHelper. Most shared one-line helpers take Object arguments and
' DirectCast them, so passing the wrong type fails with InvalidCastException when the call runs,
' not when it compiles.
Imports App.Dialogs
Imports App.Dialogs3
Imports App.Defaults
Imports App.Database

Namespace Views2
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores rows from DatabaseHelper.ReadStringRows under the caption held in
    ''' Application2.AppState.data1, but only after the editor dialog returns OK. Each row becomes
    ''' that record's Description in turn. CreateRecord(caption, description) decides whether the
    ''' row is updated or added.
    ''' </summary>
    Private Sub SaveRecord2(ByVal sender As Object, ByVal e As EventArgs)
        Dim editor As EditorForms.MainForm
        Dim rows As String()
        Dim record As DefaultValues
        Dim message As DraggableForm
        Dim confirmed, exists As Boolean
        Dim index As Integer

        editor = New EditorForms.MainForm()
        confirmed = ShowFormDialog(editor) = DialogResult.OK
        ' The editor is disposed before the OK check, so both the cancel path and the continue
        ' path release it.
        DisposeObject(editor)
        If Not confirmed Then
            Exit Sub
        End If

        ' Resets the indicator and attaches it to its owning form before it is shown. DoEvents
        ' then lets it paint before the long loop blocks the UI thread.
        SetStatusValue(GetStatusBar(Me), 0L)
        SetStatusText(GetStatusBar(Me), DecryptString(47986))
        ReleaseDocumentItem(GetStatusBar(Me))
        SetStatusVisible(GetStatusBar(Me), True)
        ProcessPendingEvents()

        record = New DefaultValues()
        record = Application2.AppState.data1
        ReDim rows(0)
        DatabaseHelper.ReadStringRows(rows)

        '循环读入记录 并转存
        Try
            ' The same record object is reused on every pass, and only its Description changes.
            ' The status bar is not updated inside the loop, but ProcessPendingEvents keeps the
            ' form responsive.
            For index = 0 To rows.Length - 1 Step 1
                ProcessPendingEvents()
                record.Description = rows(index)
                ' Rows that come back as Nothing are skipped entirely; no create, update or add
                ' happens for them.
                confirmed = record.Description IsNot Nothing
                If confirmed Then
                    exists = MatchesValue(record.Caption, record.Description)
                    If exists Then
                        IsPositiveValue(record)
                    Else
                        IsEmptyValue(record)
                    End If
                End If
            Next

            ' _currentKey keeps the caption the rows were stored under, for later use outside this
            ' method.
            _currentKey = record.Caption
            SetWorkerReportsProgress(BuildRowSource(Me), True)
            SetWorkerSupportsCancellation(BuildRowSource(Me), True)
            ' RunWorkerAsync throws InvalidOperationException if the worker is already running, so
            ' a busy worker is simply left to finish its current run.
            exists = Not IsWorkerBusy(BuildRowSource(Me))
            If exists Then
                StartWorker(BuildRowSource(Me))
            End If
            SetStatusVisible(GetStatusBar(Me), False)
            message = New DraggableForm(DecryptString(48022), DecryptString(3332))
            TrySetFocus(Me)
            ShowFormDialog(message)
            DisposeObject(message)
        Catch ex As Exception
            SetStatusVisible(GetStatusBar(Me), False)
            message = New DraggableForm(DecryptString(48042), DecryptString(3332))
            TrySetFocus(Me)
            ShowFormDialog(message)
            DisposeObject(message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a file and loads it into RecordGrid. If the headers pass ValidateInputs,
    ''' it runs the full import in LoadRecord through ResetForm. HandleFileDrop follows the same
    ''' steps after its load, so a change to one should be made to both.
    ''' </summary>
    Private Sub BrowseFile(ByVal sender As Object, ByVal e As EventArgs)
        Dim dialog As OpenFileDialog
        Dim message As DraggableForm
        Dim confirmed, result As Boolean

        dialog = New OpenFileDialog()
        SetFileFilter(dialog, DecryptString(26552))
        ' FilterIndex is one-based, so 2 preselects the second entry of the filter string.
        SetFileFilterIndex(dialog, 2)
        SetRestoreDirectory(dialog, True)
        ' On cancel the dialog is disposed before returning. On OK it is disposed only after its
        ' FileName has been read.
        confirmed = ShowCommonDialog(dialog) = DialogResult.OK
        If Not confirmed Then
            DisposeObject(dialog)
            Exit Sub
        End If

        ' CompareValues loads the selected file into the grid. False means the load did not
        ' succeed, and nothing further happens.
        result = CompareValues(GetDataGrid(Me), GetSelectedFileName(dialog))
        DisposeObject(dialog)
        If Not result Then
            Exit Sub
        End If

        ' The count label is refreshed even when the header check below fails, so it always
        ' matches what the grid now holds.
        SetControlText(GetCountLabel(Me), IntToText(GetGridRowCount(GetDataGrid(Me))))
        ' A grid whose headers do not match shows a message and stops. No database writes happen
        ' in that case.
        result = Not CheckPreconditions(Me)
        If result Then
            message = New DraggableForm(DecryptString(26634), DecryptString(3332))
            ShowFormDialog(message)
            DisposeObject(message)
            Exit Sub
        End If
        ResetForm(Me)
    End Sub

    ''' <summary>
    ''' Returns True only when the grid's first four column headers equal four resource strings. The
    ''' comparison is case-sensitive and in order: column 0 to the first string, column 1 to the
    ''' second, and so on. Columns beyond the fourth are not checked.
    ''' </summary>
    Private Function ValidateInputs() As Boolean
        Dim firstMatches, secondMatches, thirdMatches, fourthMatches As Boolean

        ValidateInputs = False

        Try
            Dim lastColumn As Long = GetGridColumnCount(GetDataGrid(Me)) - 1
            ' Each header is read only if the ones before it matched, so the first mismatch ends
            ' the check.
            firstMatches = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetDataGrid(Me)), 0)), DecryptString(10892), False) = 0
            If firstMatches Then
                secondMatches = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetDataGrid(Me)), 1)), DecryptString(47764), False) = 0
                If secondMatches Then
                    thirdMatches = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetDataGrid(Me)), 2)), DecryptString(10864), False) = 0
                    If thirdMatches Then
                        fourthMatches = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetDataGrid(Me)), 3)), DecryptString(24738), False) = 0
                        If fourthMatches Then
                            ValidateInputs = True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ValidateInputs = False
        End Try
    End Function

    ''' <summary>
    ''' Exports RecordGrid through ExportHelper.ExportGridWithDialog, using a resource string as the
    ''' default file name. The success message appears only when that call returns True, so a
    ''' cancelled or failed export returns silently.
    ''' </summary>
    Private Sub VerifySettings(ByVal sender As Object, ByVal e As EventArgs)
        Dim message As DraggableForm
        Dim exported As Boolean

        Dim defaultName As String = DecryptString(3540)
        exported = DataExport2.ExportHelper.ExportGridWithDialog(GetDataGrid(Me), DecryptString(26216), defaultName)
        If Not exported Then
            Exit Sub
        End If
        message = New DraggableForm(DecryptString(26228), DecryptString(3332))
        ShowFormDialog(message)
        DisposeObject(message)
    End Sub

    Private Sub HandleDragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim hasFiles As Boolean

        ' Only file-list drags get the Move effect. Returning None shows the not-allowed cursor,
        ' and WinForms then does not raise DragDrop for that drag.
        hasFiles = HasDragDataFormat(GetDragData(e), DataFormats.FileDrop)
        If hasFiles = True Then
            SetDragEffect(e, DragDropEffects.Move)
        Else
            SetDragEffect(e, DragDropEffects.None)
        End If
    End Sub

    ''' <summary>
    ''' Accepts a single dropped file and then follows the same load, count, header check and import
    ''' steps as BrowseFile.
    ''' </summary>
    Private Sub HandleFileDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim files As String()
        Dim message As DraggableForm
        Dim result As Boolean

        ' FileDrop data is an array of paths. Dropping two or more files is ignored, and one file
        ' continues as files(0).
        files = GetDragDataValue(GetDragData(e), DataFormats.FileDrop, False)
        result = files.Length > 1
        If result Then
            Exit Sub
        End If

        result = CompareValues(GetDataGrid(Me), files(0))
        If Not result Then
            Exit Sub
        End If

        SetControlText(GetCountLabel(Me), IntToText(GetGridRowCount(GetDataGrid(Me))))
        result = Not CheckPreconditions(Me)
        If result Then
            message = New DraggableForm(DecryptString(26634), DecryptString(3332))
            ShowFormDialog(message)
            DisposeObject(message)
            Exit Sub
        End If
        ResetForm(Me)
    End Sub

    ''' <summary>
    ''' Writes every grid row to the database. Column 1 is the caption, column 2 the description and
    ''' column 3 the scale. Column 0 of each row is cleared first. The user must confirm before any
    ''' write, and a separate prompt decides whether existing records are overwritten.
    ''' </summary>
    Private Sub LoadRecord()
        Dim confirmDialog As PromptForm
        Dim rowIndex As Integer
        Dim overwrite As Boolean
        Dim message As DraggableForm
        Dim asked As Boolean
        Dim index As Integer
        Dim record As DefaultValues
        Dim overwriteDialog As PromptForm
        Dim lastRow, lastIndex As Integer
        Dim confirmed, proceed, result As Boolean

        lastRow = GetGridRowCount(GetDataGrid(Me)) - 1
        ' Column 0 is emptied on every row before the confirm prompt. If the user cancels, those
        ' cells stay empty even though nothing is written.
        For rowIndex = 0 To lastRow
            ProcessPendingEvents()
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGrid(Me)), rowIndex)), 0), "")
        Next

        TrySetFocus(Me)
        confirmDialog = New PromptForm(DecryptString(48056), DecryptString(16034))
        confirmed = ShowFormDialog(confirmDialog) = DialogResult.OK
        DisposeObject(confirmDialog)
        If Not confirmed Then
            Exit Sub
        End If

        SetStatusValue(GetStatusBar(Me), 0L)
        SetStatusText(GetStatusBar(Me), DecryptString(48092))
        ReleaseDocumentItem(GetStatusBar(Me))
        SetStatusVisible(GetStatusBar(Me), True)
        asked = False
        overwrite = False

        lastIndex = GetGridRowCount(GetDataGrid(Me)) - 1
        For index = 0 To lastIndex
            ProcessPendingEvents()
            ' A fresh record is built for each row, so values from one row never carry into the
            ' next.
            record = New DefaultValues()
            ' Each cell is read in its own Try, so one bad cell only resets that field. For
            ' example, a column-3 value of "abc" makes CDbl throw, and Scale becomes 0.0 while the
            ' caption and description are kept.
            Try
                record.Caption = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGrid(Me)), index)), 1)))
            Catch ex As Exception
                record.Caption = ""
            End Try
            Try
                record.Description = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGrid(Me)), index)), 2)))
            Catch ex As Exception
                record.Description = ""
            End Try
            Try
                record.Scale = ParseValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGrid(Me)), index)), 3)))
            Catch ex As Exception
                record.Scale = 0.0
            End Try

            ' Status text is prefix, caption, separator, description, separator, scale. For
            ' example, caption "A", description "B" and scale 2.5 are shown with 2.5 formatted in
            ' the current culture.
            SetStatusText(GetStatusBar(Me), ConcatStringArray(New String() {DecryptString(48116), record.Caption, DecryptString(4334), record.Description, DecryptString(4334), DoubleToText(record.Scale)}))

            ' Rows with an empty caption are skipped entirely. No prompt, create, update or add
            ' happens for them.
            confirmed = Not (CompareStrings(record.Caption, "", False) = 0)
            If confirmed Then
                ' The overwrite prompt is shown at most once, on the first row whose caption
                ' passes IsValidEntry, and its answer holds for every later row.
                proceed = Not asked
                If proceed Then
                    result = IsValidEntry(record.Caption)
                    If result Then
                        overwriteDialog = New PromptForm(DecryptString(48136), DecryptString(16034))
                        result = ShowFormDialog(overwriteDialog) = DialogResult.OK
                        DisposeObject(overwriteDialog)
                        If result Then
                            overwrite = True
                        Else
                            overwrite = False
                        End If
                        asked = True
                    End If
                End If

                ' When CreateRecord returns True, the row is updated only if the user agreed to
                ' overwrite. Otherwise it is added. Because overwrite starts False, no row is
                ' updated unless the prompt was actually shown and accepted. For example, if no
                ' caption passes IsValidEntry, every row that would be an update is skipped, while
                ' every other row is added.
                result = MatchesValue(record.Caption, record.Description)
                If result Then
                    proceed = overwrite
                    If proceed Then
                        IsPositiveValue(record)
                    End If
                Else
                    IsEmptyValue(record)
                End If
            End If
        Next

        ' Unlike SaveRecord2, there is no Try here. An exception from a gateway call leaves this
        ' method with the status indicator still showing.
        SetStatusVisible(GetStatusBar(Me), False)
        SetWorkerReportsProgress(BuildRowSource(Me), True)
        SetWorkerSupportsCancellation(BuildRowSource(Me), True)
        result = Not IsWorkerBusy(BuildRowSource(Me))
        If result Then
            StartWorker(BuildRowSource(Me))
        End If
        message = New DraggableForm(DecryptString(48168), DecryptString(3332))
        ShowFormDialog(message)
        DisposeObject(message)
    End Sub

    ''' <summary>
    ''' Each menu action sends a resource-defined key sequence with SendKeys.Send. The keys go to
    ''' whichever control has focus, so the effect depends on the focused control when the item is
    ''' clicked.
    ''' </summary>
    Private Sub HandleMenuAction1(ByVal sender As Object, ByVal e As EventArgs)
        SendKeysText(DecryptString(23744))
    End Sub

    Private Sub HandleMenuAction2(ByVal sender As Object, ByVal e As EventArgs)
        SendKeysText(DecryptString(23752))
    End Sub

    Private Sub HandleMenuAction3(ByVal sender As Object, ByVal e As EventArgs)
        SendKeysText(DecryptString(23760))
    End Sub

    Private Sub HandleMenuAction4(ByVal sender As Object, ByVal e As EventArgs)
        SendKeysText(DecryptString(23768))
    End Sub

    Private Sub HandleMenuAction5(ByVal sender As Object, ByVal e As EventArgs)
        SendKeysText(DecryptString(23776))
    End Sub

    ''' <summary>
    ''' Delegates start-up work to Startup2.Bootstrapper.Initialize.
    ''' </summary>
    Friend Shared Sub InitializeApplication()
        Startup2.Bootstrapper.Initialize()
    End Sub

    Friend Shared Function AlwaysTrue() As Boolean
        Return True
    End Function

    Friend Shared Function AlwaysFalse() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The handler must already be a FormClosingEventHandler. Any other delegate type makes
    ''' DirectCast throw instead of being adapted.
    ''' </summary>
    Friend Shared Sub AddFormClosingHandler(ByVal target As Object, ByVal handler As Object)
        AddHandler DirectCast(target, Form).FormClosing, DirectCast(handler, FormClosingEventHandler)
    End Sub

    ''' <summary>
    ''' The handler must already be an EventHandler, for the same reason as above.
    ''' </summary>
    Friend Shared Sub AddLoadHandler(ByVal target As Object, ByVal handler As Object)
        AddHandler DirectCast(target, Form).Load, DirectCast(handler, EventHandler)
    End Sub

    ''' <summary>
    ''' Forwards to PruneDeadReferences, so the target must be a List(Of WeakReference).
    ''' </summary>
    Friend Shared Sub ReleaseResource(ByVal target As Object)
        PruneDeadReferences(target)
    End Sub

    ''' <summary>
    ''' Runs the form's InitializeComponent again on the given MainForm instance.
    ''' </summary>
    Friend Shared Sub ResetState(ByVal target As Object)
        DirectCast(target, MainForm).InitializeComponent()
    End Sub

    Friend Shared Function GetWeakReferenceCount(ByVal list As Object) As Integer
        Return DirectCast(list, List(Of WeakReference)).Count
    End Function

    Friend Shared Function GetWeakReferenceCapacity(ByVal list As Object) As Integer
        Return DirectCast(list, List(Of WeakReference)).Capacity
    End Function

    Friend Shared Function IsWeakReferenceAlive(ByVal reference As Object) As Boolean
        Return DirectCast(reference, WeakReference).IsAlive
    End Function

    Friend Shared Sub RemoveWeakReferenceRange(ByVal list As Object, ByVal index As Integer, ByVal count As Integer)
        DirectCast(list, List(Of WeakReference)).RemoveRange(index, count)
    End Sub

    ''' <summary>
    ''' Setting Capacity below the list's current Count throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend Shared Sub SetWeakReferenceCapacity(ByVal list As Object, ByVal capacity As Integer)
        DirectCast(list, List(Of WeakReference)).Capacity = capacity
    End Sub

    Friend Shared Function GetBoxedValue(ByVal value As Object) As Object
        Return value
    End Function

    ''' <summary>
    ''' Monitor.Exit throws SynchronizationLockException if the calling thread does not hold the
    ''' lock on lockObject.
    ''' </summary>
    Friend Shared Sub ExitMonitor(ByVal lockObject As Object)
        System.Threading.Monitor.Exit(lockObject)
    End Sub

    Friend Shared Sub DisposeObject(ByVal target As Object)
        DirectCast(target, IDisposable).Dispose()
    End Sub

    ''' <summary>
    ''' Calls the instance's Dispose(disposing) overload, which is reachable from here because this
    ''' is code of the same class.
    ''' </summary>
    Friend Shared Sub DisposeForm(ByVal target As Object, ByVal disposing As Boolean)
        DirectCast(target, MainForm).Dispose(disposing)
    End Sub

    Friend Shared Function ResolveType(ByVal handle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(handle)
    End Function

    Friend Shared Sub AssignLabel4(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Label4 = DirectCast(control, Label)
    End Sub

    Friend Shared Sub AssignPanel2(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Panel2 = DirectCast(control, Panel)
    End Sub

    Friend Shared Sub AssignButton7(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Button7 = DirectCast(control, Button)
    End Sub

    Friend Shared Sub AssignButton6(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Button6 = DirectCast(control, Button)
    End Sub

    Friend Shared Sub AssignButton1(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Button1 = DirectCast(control, Button)
    End Sub

    Friend Shared Sub AssignTextBox5(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).ScaleBox = DirectCast(control, TextBox)
    End Sub

    Friend Shared Sub AssignLabel1(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Label1 = DirectCast(control, Label)
    End Sub

    Friend Shared Sub AssignTextBox1(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).CaptionBox = DirectCast(control, TextBox)
    End Sub

    ''' <summary>
    ''' The menu is stored in _editContextMenu through SetContextMenuStrip. The form's own
    ''' ContextMenuStrip property is not set here.
    ''' </summary>
    Friend Shared Sub AssignContextMenu(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).SetContextMenuStrip(DirectCast(control, ContextMenuStrip))
    End Sub

    Friend Shared Sub AssignCutMenuItem(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).剪切ToolStripMenuItem1 = DirectCast(control, ToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' GetString and DecryptString both return the same lookup from Localization3.ResourceLookup
    ''' for a given id.
    ''' </summary>
    Friend Shared Function GetString(ByVal id As Integer) As String
        Return Localization3.ResourceLookup.GetString(id)
    End Function

    Friend Shared Function DecryptString(ByVal id As Integer) As String
        Return Localization3.ResourceLookup.GetString(id)
    End Function

    Friend Shared Function ComputeTotals(ByVal target As Object) As DefaultValues
        Return DirectCast(target, MainForm).CaptureViewState()
    End Function

    Friend Shared Sub ApplyReportParams(ByVal target As Object, ByVal state As DefaultValues)
        DirectCast(target, MainForm).RestoreViewState(state)
    End Sub

    ''' <summary>
    ''' Runs the header check in ValidateInputs on the given form.
    ''' </summary>
    Friend Shared Function CheckPreconditions(ByVal target As Object) As Boolean
        Return DirectCast(target, MainForm).ValidateInputs()
    End Function

    ''' <summary>
    ''' Runs the whole LoadRecord import, including its prompts and database writes, not just a UI
    ''' reset.
    ''' </summary>
    Friend Shared Sub ResetForm(ByVal target As Object)
        DirectCast(target, MainForm).LoadRecord()
    End Sub

    ''' <summary>
    ''' Returns the form's existing RowSourceWorker; no new worker is created. Callers set its flags
    ''' and start it through this accessor.
    ''' </summary>
    Friend Shared Function BuildRowSource(ByVal target As Object) As System.ComponentModel.BackgroundWorker
        Return DirectCast(target, MainForm).RowSourceWorker
    End Function

    Friend Shared Function GetDataGrid(ByVal target As Object) As DataGridView
        Return DirectCast(target, MainForm).RecordGrid
    End Function

    Friend Shared Function GetCountLabel(ByVal target As Object) As Label
        Return DirectCast(target, MainForm).CountLabel
    End Function

    ''' <summary>
    ''' The status bar used throughout this class is the form's LoadingHost progress indicator.
    ''' </summary>
    Friend Shared Function GetStatusBar(ByVal target As Object) As Utilities2.ProgressIndicator
        Return DirectCast(target, MainForm).LoadingHost
    End Function

    Private ReadOnly Property LoadingIndicator() As Form
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Loads the file at path into the grid through ExportHelper.LoadExcelIntoGrid and returns its
    ''' success flag.
    ''' </summary>
    Friend Shared Function CompareValues(ByVal grid As Object, ByVal path As Object) As Boolean
        Return DataExport2.ExportHelper.LoadExcelIntoGrid(grid, path)
    End Function

    ''' <summary>
    ''' The import loops treat True from CreateRecord(caption, description) as the signal to update,
    ''' and False as the signal to add.
    ''' </summary>
    Friend Shared Function MatchesValue(ByVal caption As Object, ByVal description As Object) As Boolean
        Return DataAccess4.MySqlGateway.CreateRecord(caption, description)
    End Function

    ''' <summary>
    ''' Forwards to AddRecord; both import loops use it for rows where CreateRecord returned False.
    ''' </summary>
    Friend Shared Function IsEmptyValue(ByVal record As DefaultValues) As Boolean
        Return DataAccess4.MySqlGateway.AddRecord(record)
    End Function

    ''' <summary>
    ''' Forwards to UpdateRecord; both import loops use it for rows where CreateRecord returned
    ''' True.
    ''' </summary>
    Friend Shared Function IsPositiveValue(ByVal record As DefaultValues) As Boolean
        Return DataAccess4.MySqlGateway.UpdateRecord(record)
    End Function

    Friend Shared Function IsValidLong(ByVal id As Long) As Boolean
        Return DataAccess4.MySqlGateway.HasRecordWithId(id)
    End Function

    Friend Shared Function IsValidValue(ByVal record As DefaultValues) As Boolean
        Return DataAccess4.MySqlGateway.DeleteRecord(record)
    End Function

    Friend Shared Function IsInRange(ByVal caption As Object, ByVal description As Object) As Boolean
        Return DataAccess4.MySqlGateway.InsertPageEntry(caption, description)
    End Function

    Friend Shared Function IsNullOrBlank(ByVal caption As Object) As Boolean
        Return DataAccess4.MySqlGateway.HasMatchingRecords(caption)
    End Function

    ''' <summary>
    ''' LoadRecord uses HasRecordByName to decide when to show the one-time overwrite prompt.
    ''' </summary>
    Friend Shared Function IsValidEntry(ByVal caption As Object) As Boolean
        Return DataAccess4.MySqlGateway.HasRecordByName(caption)
    End Function

    Friend Shared Function ValidateInputValue(ByVal caption As Object) As DataTable
        Return DataAccess4.MySqlGateway.SelectTable(caption)
    End Function

    Friend Shared Function NormalizeValue(ByVal text As Object) As DataTable
        Return DataAccess4.MySqlGateway.SelectTableByValue(text)
    End Function

    ''' <summary>
    ''' Both table handlers pass the sender on as a DataTable, so they must only be attached to
    ''' DataTable events. Any other sender throws InvalidCastException.
    ''' </summary>
    Private Sub OnTableChanged(ByVal sender As Object, ByVal e As EventArgs)
        HandleTableLoaded(DirectCast(sender, DataTable), e)
    End Sub

    Private Sub OnTableRowChanged(ByVal sender As Object, ByVal e As EventArgs)
        HandleTableLoaded(DirectCast(sender, DataTable), e)
    End Sub

    ''' <summary>
    ''' DoWork handler: runs on the worker's thread, fills rows through the gateway, stores the
    ''' returned flag in _hasPendingRows, and keeps the array in _cachedValue for code that runs
    ''' after the work completes.
    ''' </summary>
    Private Sub FillAllRows(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim rows As String() = New String() {}
        _hasPendingRows = DataAccess4.MySqlGateway.FillStringColumn(rows)
        _cachedValue = rows
    End Sub

    ''' <summary>
    ''' Same as FillAllRows, but the gateway call is filtered by the current text of SearchBox.
    ''' </summary>
    Private Sub FillMatchingRows(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim rows As String() = New String() {}
        _hasPendingRows = DataAccess4.MySqlGateway.FillFilteredColumn(rows, SearchBox.Text)
        _cachedValue = rows
    End Sub

    Friend Sub SetContextMenuStrip(ByVal menu As ContextMenuStrip)
        _editContextMenu = menu
    End Sub

    ''' <summary>
    ''' Removes every entry whose target has been garbage-collected, which shrinks Count but leaves
    ''' Capacity unchanged.
    ''' </summary>
    Friend Shared Sub PruneDeadReferences(ByVal list As Object)
        DirectCast(list, List(Of WeakReference)).RemoveAll(Function(r) Not r.IsAlive)
    End Sub

    ''' <summary>
    ''' The SetLoading and SetStatus helpers set the same ProgressIndicator members, so either pair
    ''' may be used on the same host.
    ''' </summary>
    Friend Shared Sub SetLoadingValue(ByVal host As Object, ByVal value As Long)
        DirectCast(host, Utilities2.ProgressIndicator).Value = value
    End Sub

    Friend Shared Sub SetLoadingText(ByVal host As Object, ByVal text As String)
        DirectCast(host, Utilities2.ProgressIndicator).ProgressText = text
    End Sub

    Friend Shared Sub SetLoadingState(ByVal host As Object, ByVal visible As Boolean)
        DirectCast(host, Control).Visible = visible
    End Sub

    Friend Shared Sub SetStatusValue(ByVal host As Object, ByVal value As Long)
        DirectCast(host, Utilities2.ProgressIndicator).Value = value
    End Sub

    Friend Shared Sub SetStatusText(ByVal host As Object, ByVal text As String)
        DirectCast(host, Utilities2.ProgressIndicator).ProgressText = text
    End Sub

    Friend Shared Sub SetStatusVisible(ByVal host As Object, ByVal visible As Boolean)
        DirectCast(host, Control).Visible = visible
    End Sub

    ''' <summary>
    ''' Initializes the indicator with the form that contains the host, found through FindForm.
    ''' AddDocumentItem does the same with an owner the caller supplies.
    ''' </summary>
    Friend Shared Sub ReleaseDocumentItem(ByVal host As Object)
        DirectCast(host, Utilities2.ProgressIndicator).InitProgress(DirectCast(host, Control).FindForm())
    End Sub

    Friend Shared Sub AddDocumentItem(ByVal host As Object, ByVal owner As Form)
        DirectCast(host, Utilities2.ProgressIndicator).InitProgress(owner)
    End Sub

    ''' <summary>
    ''' DoEvents handles queued messages so the indicator repaints during long loops. It also lets
    ''' other event handlers run in the middle of those loops, including another click on the same
    ''' command.
    ''' </summary>
    Friend Shared Sub ProcessPendingEvents()
        Application.DoEvents()
    End Sub

    Friend Shared Sub TrySetFocus(ByVal target As Object)
        DirectCast(target, Control).Focus()
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the dialog closes. The caller still owns the form and must dispose
    ''' it, as every caller here does.
    ''' </summary>
    Friend Shared Function ShowFormDialog(ByVal dialog As Object) As DialogResult
        Return DirectCast(dialog, Form).ShowDialog()
    End Function

    Friend Shared Function ShowCommonDialog(ByVal dialog As Object) As DialogResult
        Return DirectCast(dialog, CommonDialog).ShowDialog()
    End Function

    Friend Shared Sub SetFileFilter(ByVal dialog As Object, ByVal filter As String)
        DirectCast(dialog, FileDialog).Filter = filter
    End Sub

    Friend Shared Sub SetFileFilterIndex(ByVal dialog As Object, ByVal index As Integer)
        DirectCast(dialog, FileDialog).FilterIndex = index
    End Sub

    Friend Shared Sub SetRestoreDirectory(ByVal dialog As Object, ByVal restore As Boolean)
        DirectCast(dialog, FileDialog).RestoreDirectory = restore
    End Sub

    Friend Shared Function GetSelectedFileName(ByVal dialog As Object) As String
        Return DirectCast(dialog, FileDialog).FileName
    End Function

    Friend Shared Sub SetWorkerReportsProgress(ByVal worker As Object, ByVal value As Boolean)
        DirectCast(worker, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = value
    End Sub

    Friend Shared Sub SetWorkerSupportsCancellation(ByVal worker As Object, ByVal value As Boolean)
        DirectCast(worker, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = value
    End Sub

    Friend Shared Function IsWorkerBusy(ByVal worker As Object) As Boolean
        Return DirectCast(worker, System.ComponentModel.BackgroundWorker).IsBusy
    End Function

    Friend Shared Sub StartWorker(ByVal worker As Object)
        DirectCast(worker, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
    End Sub

    Friend Shared Sub SetControlText(ByVal target As Object, ByVal text As String)
        DirectCast(target, Control).Text = text
    End Sub

    ''' <summary>
    ''' CStr on numbers uses the current culture, so DoubleToText may produce a comma as the decimal
    ''' separator.
    ''' </summary>
    Friend Shared Function IntToText(ByVal value As Integer) As String
        Return CStr(value)
    End Function

    Friend Shared Function DoubleToText(ByVal value As Double) As String
        Return CStr(value)
    End Function

    ''' <summary>
    ''' CStr throws InvalidCastException for DBNull or for values it cannot convert. LoadRecord
    ''' relies on that to fall back to an empty caption or description.
    ''' </summary>
    Friend Shared Function ToStringValue(ByVal value As Object) As String
        Return CStr(value)
    End Function

    ''' <summary>
    ''' CDbl parses strings in the current culture and throws on non-numeric text. LoadRecord turns
    ''' that failure into a scale of 0.0.
    ''' </summary>
    Friend Shared Function ParseValue(ByVal value As Object) As Double
        Return CDbl(value)
    End Function

    Friend Shared Function ConcatStringArray(ByVal parts As String()) As String
        Return String.Concat(parts)
    End Function

    ''' <summary>
    ''' String.Compare is culture-sensitive and returns 0 only when the strings are equal under that
    ''' comparison. Callers here pass False, so case counts.
    ''' </summary>
    Friend Shared Function CompareStrings(ByVal first As String, ByVal second As String, ByVal ignoreCase As Boolean) As Integer
        Return String.Compare(first, second, ignoreCase)
    End Function

    Friend Shared Function GetGridRowCount(ByVal grid As Object) As Integer
        Return DirectCast(grid, DataGridView).Rows.Count
    End Function

    Friend Shared Function GetGridColumnCount(ByVal grid As Object) As Integer
        Return DirectCast(grid, DataGridView).Columns.Count
    End Function

    Friend Shared Function GetGridColumns(ByVal grid As Object) As DataGridViewColumnCollection
        Return DirectCast(grid, DataGridView).Columns
    End Function

    Friend Shared Function GetColumnAt(ByVal columns As Object, ByVal index As Integer) As DataGridViewColumn
        Return DirectCast(columns, DataGridViewColumnCollection)(index)
    End Function

    Friend Shared Function GetColumnHeaderText(ByVal column As Object) As String
        Return DirectCast(column, DataGridViewColumn).HeaderText
    End Function

    Friend Shared Function GetGridRows(ByVal grid As Object) As DataGridViewRowCollection
        Return DirectCast(grid, DataGridView).Rows
    End Function

    Friend Shared Function GetRowAt(ByVal rows As Object, ByVal index As Integer) As DataGridViewRow
        Return DirectCast(rows, DataGridViewRowCollection)(index)
    End Function

    Friend Shared Function GetRowCells(ByVal row As Object) As DataGridViewCellCollection
        Return DirectCast(row, DataGridViewRow).Cells
    End Function

    Friend Shared Function GetCellAt(ByVal cells As Object, ByVal index As Integer) As DataGridViewCell
        Return DirectCast(cells, DataGridViewCellCollection)(index)
    End Function

    Friend Shared Function GetCellValue(ByVal cell As Object) As Object
        Return DirectCast(cell, DataGridViewCell).Value
    End Function

    Friend Shared Sub SetCellValue(ByVal cell As Object, ByVal value As Object)
        DirectCast(cell, DataGridViewCell).Value = value
    End Sub

    Friend Shared Function GetDragData(ByVal e As Object) As IDataObject
        Return DirectCast(e, DragEventArgs).Data
    End Function

    Friend Shared Function HasDragDataFormat(ByVal data As Object, ByVal format As String) As Boolean
        Return DirectCast(data, IDataObject).GetDataPresent(format)
    End Function

    ''' <summary>
    ''' With autoConvert False, data is returned only if it is stored in exactly the requested
    ''' format.
    ''' </summary>
    Friend Shared Function GetDragDataValue(ByVal data As Object, ByVal format As String, ByVal autoConvert As Boolean) As Object
        Return DirectCast(data, IDataObject).GetData(format, autoConvert)
    End Function

    Friend Shared Sub SetDragEffect(ByVal e As Object, ByVal effect As DragDropEffects)
        DirectCast(e, DragEventArgs).Effect = effect
    End Sub

    ''' <summary>
    ''' SendKeys.Send queues the keystrokes for the active application and returns without waiting
    ''' for them to be processed.
    ''' </summary>
    Friend Shared Sub SendKeysText(ByVal keys As String)
        SendKeys.Send(keys)
    End Sub
End Class
End Namespace
