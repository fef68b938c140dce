Namespace App.Editor2
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' Starts as Nothing; RefreshStatus sets it to a one-element String array and LoadItems
        ''' replaces it with the array it filled. PopulateListView casts it to Object(), which works
        ''' on a String() because .NET arrays are covariant, so it must always hold a
        ''' one-dimensional array when the list is built.
        ''' </summary>
        Private _cachedState As Object
        ''' <summary>
        ''' Holds the Boolean returned by FillStringRows in LoadItems; PopulateListView builds list
        ''' items from _cachedState only when it is True.
        ''' </summary>
        Private _isBusy As Boolean
        ''' <summary>
        ''' Holds the array LoadEntries filled; each element is a key passed to ReadEntryRecord, and
        ''' each key yields one DataGridView2 row.
        ''' </summary>
        Private _dataSource As Object
        ''' <summary>
        ''' Holds the Boolean returned by FillSevenColumnRows; both completion handlers read
        ''' _dataSource only when it is True, and LoadEntries sets it together with _dataSource, so
        ''' UBound never sees the initial Nothing.
        ''' </summary>
        Private _isRunning As Boolean
        ''' <summary>
        ''' The subitem 1 text of the first selected ListView1 item, taken in OnFormMouseClick and
        ''' passed to FillSevenColumnRows by LoadEntries.
        ''' </summary>
        Private _selectedValue As Object
        ''' <summary>
        ''' DateTimePicker2 itself, handed to FillStringRows, FillSevenColumnRows and
        ''' ReadStatusRecord as their fromPicker argument.
        ''' </summary>
        Private _context As Object
        ''' <summary>
        ''' DateTimePicker3 itself, handed to the same data calls as _context in the toPicker
        ''' position.
        ''' </summary>
        Private _lastState As Object

        ''' <summary>
        ''' Subscribes the progress and message handlers before the first InvokeYid and InvokeYie
        ''' calls, so events raised from then on reach this form.
        ''' </summary>
        Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' The handler is registered on the shared AppState.Events hub, so OnStepCompleted runs
            ' for each progress event raised there while the form exists.
            CallEmnWithItemAction(Global.Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf OnStepCompleted))
            ' InvokeYid has an empty body, so this call and the one in OnStepCompleted change
            ' nothing.
            InvokeYid(Me)
            ' Registers OnMessageReceived through AddStatusHandler; the message text it receives
            ' is not used.
            CallEmkWithItemState(Global.Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf OnMessageReceived))
            InvokeYie(Me)

            ' The picker value is formatted with a resource pattern and parsed back, which drops
            ' whatever part of the date that pattern leaves out.
            Dim baseDate As Date = ParseDate(FormatText(GetPickerValue(GetDateTimePicker2(Me)), ResolveResource(25520)))
            ' Both pickers start from the same base date; the resource suffixes appended to the
            ' date text set each picker's position in the range.
            SetPickerValue(GetDateTimePicker2(Me), ParseDate(ConcatStrings(DateToText(baseDate), ResolveResource(26108))))
            SetPickerValue(GetDateTimePicker3(Me), ParseDate(ConcatStrings(DateToText(baseDate), ResolveResource(26130))))

            ' These hold the picker controls, not their dates, so later reads see whatever the
            ' pickers show at that moment.
            _context = GetDateTimePicker2(Me)
            _lastState = GetDateTimePicker3(Me)
            ' InvokeYig runs ConfigureColumns, so DataGridView2 has its five columns before any
            ' record row is added.
            InvokeYig(Me)
        End Sub

        ''' <summary>
        ''' The reported progress value is ignored; the only call is to InvokeYid, whose body is
        ''' empty.
        ''' </summary>
        Private Sub OnStepCompleted(ByVal value As System.Int32)
            InvokeYid(Me)
        End Sub

        ''' <summary>
        ''' Empty body; attaching it to an event has no effect.
        ''' </summary>
        Private Sub OnIdleTick()
        End Sub

        ''' <summary>
        ''' Empty body, like OnIdleTick.
        ''' </summary>
        Private Sub OnIdleRefresh()
        End Sub

        ''' <summary>
        ''' The message is dropped; the handler only calls InvokeYie, whose body is empty.
        ''' </summary>
        Private Sub OnMessageReceived(ByVal message As String)
            InvokeYie(Me)
        End Sub

        ''' <summary>
        ''' Rebuilds DataGridView2 from scratch and is reached only through InvokeYig, which both
        ''' completion handlers call before adding rows with FillRowFromRecord.
        ''' </summary>
        Private Sub ConfigureColumns()
            ' Clearing every column also removes all rows the grid held, so each rebuild leaves
            ' the grid empty.
            ClearColumns(GetColumns(GetDataGridView2(Me)))
            ' A data-bound DataGridView rejects Rows.Add, so the grid is unbound here before
            ' FillRowFromRecord adds rows by hand.
            SetDataSource(GetDataGridView2(Me), Nothing)

            ' Column names "0" to "4" and the widths below go by index, so they must stay in the
            ' cell order FillRowFromRecord writes.
            AddColumn(GetColumns(GetDataGridView2(Me)), IntToText(0), ResolveResource(66098))
            AddColumn(GetColumns(GetDataGridView2(Me)), IntToText(1), ResolveResource(65944))
            AddColumn(GetColumns(GetDataGridView2(Me)), IntToText(2), ResolveResource(66034))
            AddColumn(GetColumns(GetDataGridView2(Me)), IntToText(3), ResolveResource(66044))
            AddColumn(GetColumns(GetDataGridView2(Me)), IntToText(4), ResolveResource(66054))

            ' The five widths add up to 140 + 200 + 80 + 90 + 100 = 610 pixels.
            SetColumnWidth(GetColumnAt(GetColumns(GetDataGridView2(Me)), 0), 140)
            SetColumnWidth(GetColumnAt(GetColumns(GetDataGridView2(Me)), 1), 200)
            SetColumnWidth(GetColumnAt(GetColumns(GetDataGridView2(Me)), 2), 80)
            SetColumnWidth(GetColumnAt(GetColumns(GetDataGridView2(Me)), 3), 90)
            SetColumnWidth(GetColumnAt(GetColumns(GetDataGridView2(Me)), 4), 100)
        End Sub

        ''' <summary>
        ''' Appends one DataGridView2 row per call; the five cells must line up with the columns
        ''' ConfigureColumns created, or an index above 4 throws.
        ''' </summary>
        Private Sub FillRowFromRecord(ByVal record As Global.Timestamps.TimestampRecord)
            Try
                ' Cells 0 to 4 take CreatedAt, Label, Tag, Note and Extra; OnCellMouseDown reads
                ' cell 1 as the Label.
                Dim rowIndex As Integer = AddRow(GetRows(GetDataGridView2(Me)))
                ' Each cell is reached again through rowIndex, the index Rows.Add returned for the
                ' new row; it is not assumed to be the last row.
                SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(GetDataGridView2(Me)), rowIndex)), 0), record.CreatedAt)
                SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(GetDataGridView2(Me)), rowIndex)), 1), record.Label)
                SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(GetDataGridView2(Me)), rowIndex)), 2), record.Tag)
                SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(GetDataGridView2(Me)), rowIndex)), 3), record.Note)
                SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(GetDataGridView2(Me)), rowIndex)), 4), record.Extra)

                ' Clearing the selection before deselecting cell 0 of row 0 leaves no row or cell
                ' highlighted after each append.
                ClearGridSelection(GetDataGridView2(Me))
                ' Row 0 always exists here because a row was just added; this stops the first cell
                ' from showing as selected.
                SetCellSelected(GetCellAt(GetRowCells(GetRowAt(GetRows(GetDataGridView2(Me)), 0)), 0), False)
            Catch ex As Exception
                ' The exception is stored in the Err object and cleared at once, so it is neither
                ' rethrown nor kept. A failing record leaves any partly filled row in place, and
                ' the calling loop moves to the next key.
                RecordProjectError(ex)
                ClearProjectError()
            End Try
        End Sub

        ''' <summary>
        ''' Handles the start request for the list worker: it checks the picker range against the
        ''' application status, then starts BackgroundWorker1 unless it is already busy.
        ''' </summary>
        Private Sub RefreshStatus(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim statusText As String = ""
            ' statusText starts as an empty String, not Nothing, and is compared only after
            ' GetState has received it.
            Global.Application2.AppState.GetState(statusText)

            ' Only under this status must both pickers fall on the same calendar day; the time of
            ' day is ignored.
            Dim isMatch As Boolean = CompareText(statusText, ResolveResource(4606), False) = 0
            Dim proceed As Boolean
            If isMatch Then
                Dim startDate As Date = GetPickerValue(GetDateTimePicker3(Me))
                ' Or does not short-circuit, so all six picker reads run every time.
                proceed = startDate.Year <> GetPickerValue(GetDateTimePicker2(Me)).Year Or GetPickerValue(GetDateTimePicker3(Me)).Month <> GetPickerValue(GetDateTimePicker2(Me)).Month Or GetPickerValue(GetDateTimePicker3(Me)).Day <> GetPickerValue(GetDateTimePicker2(Me)).Day
                If proceed Then
                    ' Both texts come from resource ids, and the Using block disposes the dialog
                    ' once the modal ShowDialog returns.
                    Using dialog As New App.Dialogs.DraggableForm(DirectCast(ResolveResource(26152), String), DirectCast(ResolveResource(3332), String))
                        ShowFormDialog(dialog)
                    End Using
                    ' Returning here leaves the list and grid untouched; the user must change the
                    ' pickers and click again.
                    Return
                End If
            End If

            ' The progress and cancellation flags are set on every click, before the busy check,
            ' so a click that starts nothing still sets them.
            SetWorkerReportsProgress(InvokeStep3dc(Me), True)
            SetWorkerSupportsCancellation(InvokeStep3dc(Me), True)
            ' If the worker is already running, the click is ignored with no message.
            proceed = Not IsWorkerBusy(InvokeStep3dc(Me))
            If proceed Then
                ' The range is captured again just before the start, so the completion handler
                ' uses the pickers as they were at start time.
                _context = GetDateTimePicker2(Me)
                _lastState = GetDateTimePicker3(Me)
                ' The indicator is reset, captioned from a resource, repainted and then shown;
                ' PopulateListView hides it once the run completes.
                SetProgressValue(GetMyProgress1(Me), 0)
                InvokeProgressAction2(GetMyProgress1(Me), ResolveResource(26188))
                RefreshReportHost(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                ' Reset to a one-element array whose only element is Nothing before the worker
                ' starts.
                _cachedState = New String(0) {}
                ' RunWorkerAsync returns at once; the results come back only through the fields
                ' the DoWork handler sets before it returns.
                StartWorker(InvokeStep3dc(Me))
            End If
        End Sub

        ''' <summary>
        ''' Completion handler for the list run. It rebuilds ListView1 from _cachedState, then
        ''' rebuilds DataGridView2 from _dataSource, and hides the progress indicator last. It reads
        ''' neither e.Error nor e.Result.
        ''' </summary>
        Private Sub PopulateListView(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            ' The list is emptied even when _isBusy is False, which leaves it blank.
            ClearListViewItems(GetListViewItems(GetListView1(Me)))

            ' The Boolean written by FillStringRows decides whether any list item is built.
            Dim flag As Boolean = _isBusy
            If flag Then
                ' GetUpperBound is inclusive: a three-element array gives indices 0 to 2.
                For index As Long = 0 To GetUpperBound(_cachedState, 1)
                    ' Lets the UI handle pending events between items while a long list is built.
                    ProcessPendingEvents()

                    ' The item text is empty, so the key lands in subitem 1; OnFormMouseClick
                    ' reads it from there.
                    Dim lvi As New System.Windows.Forms.ListViewItem("")
                    ' Subitem 1 holds the key itself, converted by CStr when it is added.
                    AddSubItem(GetSubItems(lvi), DirectCast(_cachedState, Object())(CInt(index)))

                    Dim record As New z.ChartDataRecord()
                    ' The key and both picker controls are passed; the pickers are read by
                    ' ReadStatusRecord when it runs, not when the worker started.
                    record = DirectCast(ExecuteNjXod(DirectCast(_cachedState, Object())(CInt(index)), _context, _lastState), z.ChartDataRecord)
                    ' CStr formats with the current culture, so a PreviousValue of 2.5 in the next
                    ' subitem shows as "2,5" under a comma-decimal culture.
                    AddSubItem(GetSubItems(lvi), LongToText(record.CurrentValue))
                    AddSubItem(GetSubItems(lvi), DoubleToText(record.PreviousValue))

                    ' flag is reused here; _isRunning is read into it again below, so this value
                    ' does not carry over.
                    flag = IsValidMu(DirectCast(_cachedState, Object())(CInt(index)))
                    ' Subitem 4 is one of two resource strings, chosen by whether
                    ' HasMatchingRecord finds a match for the key.
                    If flag Then
                        AddSubItem(GetSubItems(lvi), ResolveResource(13134))
                    Else
                        AddSubItem(GetSubItems(lvi), ResolveResource(12904))
                    End If

                    ' The item is added only after all four subitems exist, so subitem indices 1
                    ' to 4 are fixed when the item appears.
                    AddListViewItem(GetListViewItems(GetListView1(Me)), lvi)
                Next
            End If

            ' Runs whether or not the list was built, so DataGridView2 is always emptied here,
            ' even when _isRunning is False and no rows follow.
            InvokeYig(Me)

            flag = _isRunning
            If flag Then
                '开始读取的位置
                For position As Long = 0 To GetUpperBound(_dataSource, 1)
                    ' Each _dataSource element must be a String, or DirectCast throws here with no
                    ' handler in this method.
                    Dim entry As String = DirectCast(DirectCast(_dataSource, Object())(CInt(position)), String)
                    ' A three-element _dataSource gives three ReadEntryRecord calls and, unless
                    ' one throws inside FillRowFromRecord, three grid rows.
                    ApplyListEntry(Me, ExecuteNjXoe(entry))
                Next
            End If

            ' The indicator is hidden only after both the list and the grid are done.
            SetControlVisible(GetMyProgress1(Me), False)
        End Sub

        ''' <summary>
        ''' Runs on the UI thread through Control.Invoke; binding the table replaces whatever
        ''' DataGridView1 showed before.
        ''' </summary>
        Private Sub OnDataTableChanged(ByVal table As DataTable, ByVal e As System.EventArgs)
            SetDataSource(GetDataGridView1(Me), table)
            ' The count is taken after binding, so it matches the table just shown.
            SetLabelText(GetLabel4(Me), IntToText(GetRowCount(GetDataGridView1(Me))))
        End Sub

        ''' <summary>
        ''' Checks every ListView1 item; any exception is recorded and cleared, so items past the
        ''' failing one stay as they were.
        ''' </summary>
        Private Sub OnSelectAllLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                Dim zz As Integer
                ' For an empty list the upper bound is -1 and the loop never runs.
                For zz = 0 To GetListViewItemCount(GetListViewItems(GetListView1(Me))) - 1
                    ' Each assignment to Checked can raise the list view's ItemCheck and
                    ' ItemChecked events once per item.
                    SetItemChecked(GetListViewItemAt(GetListViewItems(GetListView1(Me)), zz), True)
                Next
            Catch ex As Exception
                RecordProjectError(ex)
                ClearProjectError()
            End Try
        End Sub

        ''' <summary>
        ''' Unchecks every item, with the same loop bounds and error handling as
        ''' OnSelectAllLinkClicked.
        ''' </summary>
        Private Sub OnClearAllLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                Dim zz As Integer
                For zz = 0 To GetListViewItemCount(GetListViewItems(GetListView1(Me))) - 1
                    SetItemChecked(GetListViewItemAt(GetListViewItems(GetListView1(Me)), zz), False)
                Next
            Catch ex As Exception
                RecordProjectError(ex)
                ClearProjectError()
            End Try
        End Sub

        Private Sub OnToggleAllLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                Dim zz As Integer
                For zz = 0 To GetListViewItemCount(GetListViewItems(GetListView1(Me))) - 1
                    ' Comparing the current state with False inverts it, so checked items become
                    ' unchecked and unchecked items become checked.
                    SetItemChecked(GetListViewItemAt(GetListViewItems(GetListView1(Me)), zz), IsItemChecked(GetListViewItemAt(GetListViewItems(GetListView1(Me)), zz)) = False)
                Next
            Catch ex As Exception
                RecordProjectError(ex)
                ClearProjectError()
            End Try
        End Sub

        ''' <summary>
        ''' Starts BackgroundWorker2 with TextBox1 as its input, unless the text is blank or that
        ''' worker is already running.
        ''' </summary>
        Private Sub OnSaveRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Text of only spaces counts as empty, yet the worker reads the untrimmed text box.
            Dim hasText As Boolean = CompareText(TrimText(GetTextBoxText(GetTextBox1(Me))), "", False) <> 0
            If Not hasText Then Return

            SetWorkerReportsProgress(InvokeNf58(Me), True)
            SetWorkerSupportsCancellation(InvokeNf58(Me), True)

            ' A busy worker makes the request a no-op; nothing is queued.
            Dim isIdle As Boolean = Not IsWorkerBusy(InvokeNf58(Me))
            If isIdle Then
                SetProgressValue(GetMyProgress1(Me), 0)
                ' Resource 47868 is the caption shared by all four worker starts here except
                ' RefreshStatus's.
                InvokeProgressAction2(GetMyProgress1(Me), ResolveResource(47868))
                RefreshReportHost(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                StartWorker(InvokeNf58(Me))
            End If
        End Sub

        ''' <summary>
        ''' DoWork handler that queries a table by the TextBox1 text. Control.Invoke blocks until
        ''' OnDataTableChanged finishes on the UI thread, and an exception from the query ends
        ''' DoWork and reaches the completion handler as e.Error.
        ''' </summary>
        Private Sub StartBackgroundLoad(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            ' DoWork runs off the UI thread; the ExecuteNjXnz result is passed as the
            ' sender to OnDataTableChanged through InvokeOnControl.
            InvokeOnControl(Me, New System.EventHandler(AddressOf OnDataTableChanged), New Object() {ExecuteNjXnz(GetTextBoxText(GetTextBox1(Me)))})
        End Sub

        ''' <summary>
        ''' Hides the indicator first, so it disappears whether or not the run failed.
        ''' </summary>
        Private Sub OnLoadWorkerFinished(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            SetControlVisible(GetMyProgress1(Me), False)
            ' IsDisposed is checked so no message box is shown with a disposed form as owner.
            If e.Error IsNot Nothing AndAlso Not Me.IsDisposed Then
                MessageBox.Show(Me, e.Error.Message)
            End If
        End Sub

        ''' <summary>
        ''' Same flow as OnSaveRequested, but on TextBox2 and BackgroundWorker3.
        ''' </summary>
        Private Sub OnRefreshRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim hasText As Boolean = CompareText(TrimText(GetTextBoxText(GetTextBox2(Me))), "", False) <> 0
            If Not hasText Then Return

            SetWorkerReportsProgress(InvokeNbb7(Me), True)
            SetWorkerSupportsCancellation(InvokeNbb7(Me), True)

            Dim isIdle As Boolean = Not IsWorkerBusy(InvokeNbb7(Me))
            If isIdle Then
                SetProgressValue(GetMyProgress1(Me), 0)
                InvokeProgressAction2(GetMyProgress1(Me), ResolveResource(47868))
                RefreshReportHost(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                StartWorker(InvokeNbb7(Me))
            End If
        End Sub

        ''' <summary>
        ''' Feeds the same OnDataTableChanged as StartBackgroundLoad, this time through
        ''' GetTableByName; DataGridView1 and Label4 show whichever run finished last.
        ''' </summary>
        Private Sub StartBackgroundSave(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            InvokeOnControl(Me, New System.EventHandler(AddressOf OnDataTableChanged), New Object() {ExecuteNjXoa(GetTextBoxText(GetTextBox2(Me)))})
        End Sub

        ''' <summary>
        ''' Same handling as OnLoadWorkerFinished.
        ''' </summary>
        Private Sub OnSaveWorkerFinished(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            SetControlVisible(GetMyProgress1(Me), False)
            If e.Error IsNot Nothing AndAlso Not Me.IsDisposed Then
                MessageBox.Show(Me, e.Error.Message)
            End If
        End Sub

        ''' <summary>
        ''' A right-click on a cell selects and focuses its row; a left-click on a row copies its
        ''' cell 1 into TextBox1 and starts BackgroundWorker2, as OnSaveRequested does. Any
        ''' exception is recorded and cleared.
        ''' </summary>
        Private Sub OnCellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
            Try
                '鼠标右击
                Dim isHit As Boolean = GetMouseButton(e) = System.Windows.Forms.MouseButtons.Right And GetCellRowIndex(e) > -1 And GetCellColumnIndex(e) > -1
                If isHit Then
                    ' The selection is cleared and the current row deselected before the clicked
                    ' row is selected, so exactly that one row stays highlighted.
                    ClearGridSelection(GetDataGridView2(Me))
                    SetRowSelected(GetCurrentRow(GetDataGridView2(Me)), False)
                    SetRowSelected(GetRowAt(GetRows(GetDataGridView2(Me)), GetCellRowIndex(e)), True)
                    ' Making the clicked cell current moves focus to the row that was
                    ' right-clicked.
                    SetCurrentCell(GetDataGridView2(Me), GetCellAt(GetRowCells(GetRowAt(GetRows(GetDataGridView2(Me)), GetCellRowIndex(e))), GetCellColumnIndex(e)))
                Else
                    ' Left-click needs only a row, so a row-header click also counts; column 1 is
                    ' read whatever column was clicked.
                    isHit = GetMouseButton(e) = System.Windows.Forms.MouseButtons.Left And GetCellRowIndex(e) > -1
                    If isHit Then
                        ' CStr turns the cell value into text, so a numeric Label still reaches
                        ' TextBox1 as a string.
                        Dim cellText As String = DirectCast(ValueToText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(GetDataGridView2(Me)), GetCellRowIndex(e))), 1))), String)
                        ' Unlike OnSaveRequested, there is no empty-text check before the load
                        ' starts.
                        SetTextBoxText(GetTextBox1(Me), cellText)

                        ' The same start sequence as OnSaveRequested; StartBackgroundLoad reads
                        ' TextBox1, which now holds the clicked Label.
                        SetWorkerReportsProgress(InvokeNf58(Me), True)
                        SetWorkerSupportsCancellation(InvokeNf58(Me), True)

                        isHit = Not IsWorkerBusy(InvokeNf58(Me))
                        If isHit Then
                            SetProgressValue(GetMyProgress1(Me), 0)
                            InvokeProgressAction2(GetMyProgress1(Me), ResolveResource(47868))
                            RefreshReportHost(GetMyProgress1(Me))
                            SetControlVisible(GetMyProgress1(Me), True)
                            StartWorker(InvokeNf58(Me))
                        End If
                    End If
                End If
            Catch ex As Exception
                RecordProjectError(ex)
                ClearProjectError()
            End Try
        End Sub

        ''' <summary>
        ''' Starts BackgroundWorker4 for the key in the first selected ListView1 item, unless no
        ''' item is selected or that worker is busy.
        ''' </summary>
        Private Sub OnFormMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Dim hasSelection As Boolean = GetSelectedCount(GetSelectedItems(GetListView1(Me))) <> 0
            ' A click with nothing selected ends here and leaves _selectedValue unchanged.
            If Not hasSelection Then Return

            ' Only the first selected item is used; the value is set before the busy check, so it
            ' changes even when no new run starts.
            _selectedValue = GetSubItemText(GetSubItemAt(GetSubItems(GetSelectedItemAt(GetSelectedItems(GetListView1(Me)), 0)), 1))

            ' From here the flow matches OnSaveRequested, using BackgroundWorker4.
            SetWorkerReportsProgress(InvokeNefb(Me), True)
            SetWorkerSupportsCancellation(InvokeNefb(Me), True)

            Dim isIdle As Boolean = Not IsWorkerBusy(InvokeNefb(Me))
            If isIdle Then
                SetProgressValue(GetMyProgress1(Me), 0)
                InvokeProgressAction2(GetMyProgress1(Me), ResolveResource(47868))
                RefreshReportHost(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                StartWorker(InvokeNefb(Me))
            End If
        End Sub

        ''' <summary>
        ''' Completion handler that reads _isRunning and _dataSource, both written by LoadEntries;
        ''' it leaves ListView1 and its selection unchanged.
        ''' </summary>
        Private Sub PopulateRecordsFromTable(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            ' Same tail as PopulateListView, without rebuilding the list.
            InvokeYig(Me)

            Dim flag As Boolean = _isRunning
            If flag Then
                '开始读取的位置
                For position As Long = 0 To GetUpperBound(_dataSource, 1)
                    ' As in PopulateListView, any element that is not a String throws
                    ' InvalidCastException here, and this method catches nothing.
                    Dim entry As String = DirectCast(DirectCast(_dataSource, Object())(CInt(position)), String)
                    ApplyListEntry(Me, ExecuteNjXoe(entry))
                Next
            End If

            ' Hidden only after the grid rows are added.
            SetControlVisible(GetMyProgress1(Me), False)
        End Sub

        ''' <summary>
        ''' Each control accessor casts its argument to MainForm, so passing any other object throws
        ''' InvalidCastException.
        ''' </summary>
        Friend Shared Function GetDataGridView1(e As Object) As Object
            Return DirectCast(e, MainForm).DataGridView1
        End Function
        Friend Shared Function GetDataGridView2(e As Object) As Object
            Return DirectCast(e, MainForm).DataGridView2
        End Function
        Friend Shared Function GetMyProgress1(e As Object) As Object
            Return DirectCast(e, MainForm).MyProgress1
        End Function
        Friend Shared Function GetListView1(e As Object) As Object
            Return DirectCast(e, MainForm).ListView1
        End Function
        Friend Shared Function GetDateTimePicker2(e As Object) As Object
            Return DirectCast(e, MainForm).DateTimePicker2
        End Function
        Friend Shared Function GetDateTimePicker3(e As Object) As Object
            Return DirectCast(e, MainForm).DateTimePicker3
        End Function
        Friend Shared Function GetTextBox1(e As Object) As Object
            Return DirectCast(e, MainForm).TextBox1
        End Function
        Friend Shared Function GetTextBox2(e As Object) As Object
            Return DirectCast(e, MainForm).TextBox2
        End Function
        Friend Shared Function GetLabel4(e As Object) As Object
            Return DirectCast(e, MainForm).Label4
        End Function
        ''' <summary>
        ''' The four worker accessors return BackgroundWorker1 to 4. RefreshStatus uses
        ''' BackgroundWorker1, OnSaveRequested and OnCellMouseDown use BackgroundWorker2,
        ''' OnRefreshRequested uses BackgroundWorker3 and OnFormMouseClick uses BackgroundWorker4.
        ''' </summary>
        Friend Shared Function InvokeStep3dc(e As Object) As Object
            Return DirectCast(e, MainForm).BackgroundWorker1
        End Function
        Friend Shared Function InvokeNf58(e As Object) As Object
            Return DirectCast(e, MainForm).BackgroundWorker2
        End Function
        Friend Shared Function InvokeNbb7(e As Object) As Object
            Return DirectCast(e, MainForm).BackgroundWorker3
        End Function
        Friend Shared Function InvokeNefb(e As Object) As Object
            Return DirectCast(e, MainForm).BackgroundWorker4
        End Function
        ''' <summary>
        ''' Every caption, header and comparison text in this class comes from a numeric id resolved
        ''' here.
        ''' </summary>
        Friend Shared Function ResolveResource(id As Integer) As String
            Return Localization3.ResourceLookup.GetString(id)
        End Function
        ''' <summary>
        ''' The helpers from here down are thin typed wrappers; each casts its Object argument to
        ''' the control or collection type it names and throws InvalidCastException on a mismatch.
        ''' </summary>
        Friend Shared Function GetColumns(e As Object) As Object
            Return DirectCast(e, DataGridView).Columns
        End Function
        Friend Shared Function GetRows(e As Object) As Object
            Return DirectCast(e, DataGridView).Rows
        End Function
        ''' <summary>
        ''' A row index outside the collection throws ArgumentOutOfRangeException from the indexer.
        ''' </summary>
        Friend Shared Function GetRowAt(e As Object, index As Integer) As Object
            Return DirectCast(e, DataGridViewRowCollection)(index)
        End Function
        Friend Shared Function GetRowCells(e As Object) As Object
            Return DirectCast(e, DataGridViewRow).Cells
        End Function
        Friend Shared Function GetCellAt(e As Object, index As Integer) As Object
            Return DirectCast(e, DataGridViewCellCollection)(index)
        End Function
        Friend Shared Function GetCellValue(e As Object) As Object
            Return DirectCast(e, DataGridViewCell).Value
        End Function
        Friend Shared Sub SetCellValue(e As Object, o As Object)
            DirectCast(e, DataGridViewCell).Value = o
        End Sub
        Friend Shared Sub SetCellSelected(e As Object, o As Boolean)
            DirectCast(e, DataGridViewCell).Selected = o
        End Sub
        Friend Shared Sub SetRowSelected(e As Object, o As Boolean)
            DirectCast(e, DataGridViewRow).Selected = o
        End Sub
        Friend Shared Function GetCurrentRow(e As Object) As Object
            Return DirectCast(e, DataGridView).CurrentRow
        End Function
        Friend Shared Sub SetCurrentCell(e As Object, o As Object)
            DirectCast(e, DataGridView).CurrentCell = DirectCast(o, DataGridViewCell)
        End Sub
        Friend Shared Sub ClearGridSelection(e As Object)
            DirectCast(e, DataGridView).ClearSelection()
        End Sub
        ''' <summary>
        ''' Rows.Add() returns the index of the new row, which FillRowFromRecord then uses for every
        ''' cell.
        ''' </summary>
        Friend Shared Function AddRow(e As Object) As Integer
            Return DirectCast(e, DataGridViewRowCollection).Add()
        End Function
        Friend Shared Sub ClearColumns(e As Object)
            DirectCast(e, DataGridViewColumnCollection).Clear()
        End Sub
        Friend Shared Sub AddColumn(e As Object, name As String, header As String)
            DirectCast(e, DataGridViewColumnCollection).Add(name, header)
        End Sub
        Friend Shared Function GetColumnAt(e As Object, index As Integer) As Object
            Return DirectCast(e, DataGridViewColumnCollection)(index)
        End Function
        Friend Shared Sub SetColumnWidth(e As Object, o As Integer)
            DirectCast(e, DataGridViewColumn).Width = o
        End Sub
        Friend Shared Sub SetDataSource(e As Object, o As Object)
            DirectCast(e, DataGridView).DataSource = o
        End Sub
        Friend Shared Function GetRowCount(e As Object) As Integer
            Return DirectCast(e, DataGridView).Rows.Count
        End Function
        Friend Shared Function GetCellRowIndex(e As DataGridViewCellMouseEventArgs) As Integer
            Return e.RowIndex
        End Function
        Friend Shared Function GetCellColumnIndex(e As DataGridViewCellMouseEventArgs) As Integer
            Return e.ColumnIndex
        End Function
        Friend Shared Function GetMouseButton(e As DataGridViewCellMouseEventArgs) As MouseButtons
            Return e.Button
        End Function
        Friend Shared Function GetListViewItems(e As Object) As Object
            Return DirectCast(e, ListView).Items
        End Function
        Friend Shared Sub ClearListViewItems(e As Object)
            DirectCast(e, ListView.ListViewItemCollection).Clear()
        End Sub
        Friend Shared Sub AddListViewItem(e As Object, o As ListViewItem)
            DirectCast(e, ListView.ListViewItemCollection).Add(o)
        End Sub
        Friend Shared Function GetListViewItemCount(e As Object) As Integer
            Return DirectCast(e, ListView.ListViewItemCollection).Count
        End Function
        Friend Shared Function GetListViewItemAt(e As Object, index As Integer) As Object
            Return DirectCast(e, ListView.ListViewItemCollection)(index)
        End Function
        Friend Shared Sub SetItemChecked(e As Object, o As Boolean)
            DirectCast(e, ListViewItem).Checked = o
        End Sub
        Friend Shared Function IsItemChecked(e As Object) As Boolean
            Return DirectCast(e, ListViewItem).Checked
        End Function
        Friend Shared Function GetSubItems(e As Object) As Object
            Return DirectCast(e, ListViewItem).SubItems
        End Function
        ''' <summary>
        ''' The value is converted with CStr before it is added as the subitem text.
        ''' </summary>
        Friend Shared Sub AddSubItem(e As Object, o As Object)
            DirectCast(e, ListViewItem.ListViewSubItemCollection).Add(CStr(o))
        End Sub
        Friend Shared Function GetSubItemAt(e As Object, index As Integer) As Object
            Return DirectCast(e, ListViewItem.ListViewSubItemCollection)(index)
        End Function
        Friend Shared Function GetSubItemText(e As Object) As String
            Return DirectCast(e, ListViewItem.ListViewSubItem).Text
        End Function
        Friend Shared Function GetSelectedItems(e As Object) As Object
            Return DirectCast(e, ListView).SelectedItems
        End Function
        Friend Shared Function GetSelectedCount(e As Object) As Integer
            Return DirectCast(e, ListView.SelectedListViewItemCollection).Count
        End Function
        ''' <summary>
        ''' Index 0 is the first selected item in the list view's order, not the item clicked last.
        ''' </summary>
        Friend Shared Function GetSelectedItemAt(e As Object, index As Integer) As Object
            Return DirectCast(e, ListView.SelectedListViewItemCollection)(index)
        End Function
        Friend Shared Sub SetControlVisible(e As Object, o As Boolean)
            DirectCast(e, Control).Visible = o
        End Sub
        Friend Shared Sub SetLabelText(e As Object, o As String)
            DirectCast(e, Control).Text = o
        End Sub
        Friend Shared Function GetTextBoxText(e As Object) As String
            Return DirectCast(e, TextBox).Text
        End Function
        Friend Shared Sub SetTextBoxText(e As Object, o As String)
            DirectCast(e, TextBox).Text = o
        End Sub
        Friend Shared Function GetPickerValue(e As Object) As Date
            Return DirectCast(e, DateTimePicker).Value
        End Function
        Friend Shared Sub SetPickerValue(e As Object, o As Date)
            DirectCast(e, DateTimePicker).Value = o
        End Sub
        Friend Shared Sub SetProgressValue(e As Object, o As Long)
            DirectCast(e, Utilities2.ProgressIndicator).Value = o
        End Sub
        Friend Shared Sub InvokeProgressAction2(e As Object, o As String)
            DirectCast(e, Control).Text = o
        End Sub
        Friend Shared Sub RefreshReportHost(e As Object)
            DirectCast(e, Control).Refresh()
        End Sub
        Friend Shared Sub SetWorkerReportsProgress(e As Object, o As Boolean)
            DirectCast(e, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = o
        End Sub
        Friend Shared Sub SetWorkerSupportsCancellation(e As Object, o As Boolean)
            DirectCast(e, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = o
        End Sub
        Friend Shared Function IsWorkerBusy(e As Object) As Boolean
            Return DirectCast(e, System.ComponentModel.BackgroundWorker).IsBusy
        End Function
        Friend Shared Sub StartWorker(e As Object)
            DirectCast(e, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub
        ''' <summary>
        ''' Only args(0) is used; it becomes the sender and EventArgs.Empty the second argument.
        ''' Control.Invoke runs the delegate on the control's thread and waits for it to return.
        ''' </summary>
        Friend Shared Sub InvokeOnControl(e As Object, o As [Delegate], args As Object())
            DirectCast(e, Control).Invoke(o, args(0), EventArgs.Empty)
        End Sub
        Friend Shared Sub ShowFormDialog(e As Object)
            ' ShowDialog is modal, so the caller waits until the dialog closes.
            DirectCast(e, Form).ShowDialog()
        End Sub
        ''' <summary>
        ''' SetProjectError stores the exception in the VB Err object; ClearProjectError resets it,
        ''' and every catch here calls the two in that order.
        ''' </summary>
        Friend Shared Sub RecordProjectError(ex As Exception)
            Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex)
        End Sub
        Friend Shared Sub ClearProjectError()
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError()
        End Sub
        ''' <summary>
        ''' CStr formats numbers and dates with the current culture.
        ''' </summary>
        Friend Shared Function IntToText(o As Integer) As String
            Return CStr(o)
        End Function
        Friend Shared Function LongToText(o As Long) As String
            Return CStr(o)
        End Function
        Friend Shared Function DoubleToText(o As Double) As String
            Return CStr(o)
        End Function
        Friend Shared Function DateToText(o As Date) As String
            Return CStr(o)
        End Function
        Friend Shared Function ValueToText(o As Object) As Object
            Return CStr(o)
        End Function
        ''' <summary>
        ''' CDate parses with the current culture and throws InvalidCastException on text it cannot
        ''' read; OnFormLoad does not catch it.
        ''' </summary>
        Friend Shared Function ParseDate(o As String) As Date
            Return CDate(o)
        End Function
        ''' <summary>
        ''' VB Format applies the style string to the value; the result goes through ParseDate in
        ''' OnFormLoad.
        ''' </summary>
        Friend Shared Function FormatText(o As Object, style As String) As String
            Return Format(o, style)
        End Function
        Friend Shared Function ConcatStrings(a As String, b As String) As String
            Return a & b
        End Function
        Friend Shared Function TrimText(o As String) As String
            Return Trim(o)
        End Function
        ''' <summary>
        ''' Returns -1, 0 or 1, and callers here test only for 0.
        ''' </summary>
        Friend Shared Function CompareText(a As String, b As String, textCompare As Boolean) As Integer
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(a, b, textCompare)
        End Function
        ''' <summary>
        ''' UBound of Nothing throws ArgumentNullException, and an array with no elements gives -1,
        ''' so a For loop from 0 runs zero times.
        ''' </summary>
        Friend Shared Function GetUpperBound(o As Object, rank As Integer) As Integer
            Return UBound(DirectCast(o, Array), rank)
        End Function
        ''' <summary>
        ''' While DoEvents runs, queued clicks run other handlers in the middle of the list loop.
        ''' </summary>
        Friend Shared Sub ProcessPendingEvents()
            Application.DoEvents()
        End Sub
        Friend Shared Sub CallEmnWithItemAction(hub As Global.Events.EventHub, handler As Global.Events.EventHub.ProgressHandler)
            hub.AddProgressHandler(handler)
        End Sub
        Friend Shared Sub CallEmkWithItemState(hub As Global.Events.EventHub, handler As Global.Events.EventHub.StringEventHandler)
            hub.AddStatusHandler(handler)
        End Sub
        ''' <summary>
        ''' Empty body; calls to it have no effect.
        ''' </summary>
        Friend Shared Sub InvokeYid(e As Object)
        End Sub
        Friend Shared Sub InvokeYie(e As Object)
        End Sub
        ''' <summary>
        ''' Gives DataGridView2 fresh columns and no rows, through ConfigureColumns.
        ''' </summary>
        Friend Shared Sub InvokeYig(e As Object)
            DirectCast(e, MainForm).ConfigureColumns()
        End Sub
        Friend Shared Sub ApplyListEntry(e As Object, record As Global.Timestamps.TimestampRecord)
            DirectCast(e, MainForm).FillRowFromRecord(record)
        End Sub
        ''' <summary>
        ''' Passes the key and the two picker controls straight through to ReadStatusRecord.
        ''' </summary>
        Friend Shared Function ExecuteNjXod(key As Object, fromPicker As Object, toPicker As Object) As z.ChartDataRecord
            Return DataAccess11.DatabaseHelper.ReadStatusRecord(key, fromPicker, toPicker)
        End Function
        Friend Shared Function ExecuteNjXoe(key As Object) As Global.Timestamps.TimestampRecord
            Return DataAccess11.DatabaseHelper.ReadEntryRecord(key)
        End Function
        Friend Shared Function IsValidMu(key As Object) As Boolean
            Return DataAccess11.DatabaseHelper.HasMatchingRecord(key)
        End Function
        Friend Shared Function ExecuteNjXnz(key As String) As DataTable
            Return DataAccess11.DatabaseHelper.GetTableByKey(key)
        End Function
        Friend Shared Function ExecuteNjXoa(key As String) As DataTable
            Return DataAccess11.DatabaseHelper.GetTableByName(key)
        End Function

        ''' <summary>
        ''' DoWork handler that fills the key array for the list. rows starts as a one-element array
        ''' and is handed to FillStringRows; whatever rows holds afterwards goes to _cachedState,
        ''' and the Boolean result goes to _isBusy.
        ''' </summary>
        Private Sub LoadItems(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            Dim rows As String() = New String(0) {}
            ' _isBusy is written before _cachedState; PopulateListView reads both only after the
            ' run completes.
            _isBusy = DataAccess11.DatabaseHelper.FillStringRows(rows, _context, _lastState)
            _cachedState = rows
        End Sub

        ''' <summary>
        ''' DoWork handler for the grid: _selectedValue, set in OnFormMouseClick before the worker
        ''' starts, and the two picker controls select the rows. The resulting array and flag go to
        ''' _dataSource and _isRunning.
        ''' </summary>
        Private Sub LoadEntries(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            Dim rows As String() = New String(0) {}
            _isRunning = DataAccess11.DatabaseHelper.FillSevenColumnRows(_selectedValue, rows, _context, _lastState)
            _dataSource = rows
        End Sub

    End Class
End Namespace
