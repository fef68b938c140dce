' Drives a record-browsing form. Background workers fetch tables from
' Global.Database.DatabaseHelper, a list view shows per-key figures with their totals, a grid
' click copies one row into editing controls, and the save path writes those controls back and
' stores the record. DoWork handlers run the queries off the form's thread and pass each DataTable
' to HandleDataTableLoaded through Control.Invoke, while all three completion handlers hide
' MyProgress1. The fields _cachedRecords, _isCanceled and _currentRecord are shared across
' handlers: _cachedRecords picks the query branch, _isCanceled decides whether a grid click loads
' a row, and _currentRecord carries one row from ReadRecord through DisplayRecord and
' CollectRecordFromControls to the save. The Friend Shared members at the end are thin wrappers
' that the handlers call for controls, conversions and data access.
Imports System.ComponentModel
Imports App.Dialogs
Imports App.Dialogs3
Imports App.Timing
Imports DataExport2
Imports Metrics

Namespace App.DataEntry
    Partial Friend Class ReportForm
        Inherits Form

        ''' <summary>
        ''' Completion handler that rebuilds ListView1 from the keys in _items. For each key it
        ''' loads a three-component figure and shows X, Y, Z and Y minus Z. It sums the three
        ''' components into the four total labels, then marks the form as idle for grid clicks.
        ''' </summary>
        Private Sub PopulateListView(e As Object, o As RunWorkerCompletedEventArgs)
            ' Clearing first means a run with _hasPendingRows False leaves the list empty rather
            ' than showing stale rows.
            ClearListViewItems(GetListViewItems(GetListView1(Me)))
            If _hasPendingRows Then
                ' Running sums of X, Y and Z across every key. For example, rows (1, 5, 2) and (2,
                ' 3, 1) give totals 3, 8 and 3, and Label10 then shows 8 - 3 = 5.
                Dim total As New Vector3()
                ' The upper bound is inclusive, so an array with bounds 0 to 4 yields five rows.
                ' A click during the pumped events may replace _items, so the loop keeps its array.
                Dim items As Object = _items
                ' An empty array has an upper bound of -1, so the loop body never runs and all
                ' four labels show 0.
                For index As Long = 0 To GetArrayUpperBound(items, 1)
                    ' Pumping messages before each database call keeps the form responsive while
                    ' the list grows one row at a time.
                    ProcessPendingEvents()
                    ' Each element must be a String key. It becomes the item's own text, which is
                    ' sub-item 0 and is what HandleListMouseClick later reads back.
                    Dim item As New ListViewItem(DirectCast(DirectCast(items, Object())(CInt(index)), String))
                    Dim record As New Vector3()
                    ' Each key costs one DatabaseHelper.FindRecordByKey call on the form's thread.
                    record = DirectCast(LoadDataSetFor(DirectCast(items, Object())(CInt(index))), Vector3)
                    AddSubItemText(GetListViewItemSubItems(item), DoubleToText(record.X))
                    AddSubItemText(GetListViewItemSubItems(item), DoubleToText(record.Y))
                    AddSubItemText(GetListViewItemSubItems(item), DoubleToText(record.Z))
                    ' The per-row Y minus Z column adds up to the same figure as Label10, because
                    ' a sum of differences equals the difference of the sums.
                    AddSubItemText(GetListViewItemSubItems(item), DoubleToText(record.Y - record.Z))
                    total.X = total.X + record.X
                    total.Y = total.Y + record.Y
                    total.Z = total.Z + record.Z
                    AddListViewItem(GetListViewItems(GetListView1(Me)), item)
                Next
                SetLabelText(GetLabel3(Me), DoubleToText(total.X))
                SetLabelText(GetLabel5(Me), DoubleToText(total.Y))
                SetLabelText(GetLabel7(Me), DoubleToText(total.Z))
                ' The total difference is taken from the summed components, not by adding up the
                ' column strings.
                SetLabelText(GetLabel10(Me), DoubleToText(total.Y - total.Z))
            End If
            ' Any exception from the column access, such as a grid that has no column 0 yet, is
            ' dropped so that the progress indicator is still hidden below.
            Try
                SetGridColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView1(Me)), 0), 50)
            Catch ex As Exception
            End Try
            SetControlVisible(GetMyProgress1(Me), False)
            ' True lets SelectGridCell load the clicked row into the editor. RefreshRecordView
            ' sets this back to False before starting SaveWorker.
            _isCanceled = True
        End Sub

        ''' <summary>
        ''' When the user clicks a list row, its key is stored and SearchWorker is started so the
        ''' grid reloads for that key.
        ''' </summary>
        Private Sub HandleListMouseClick(e As Object, o As MouseEventArgs)
            ' The handler also fires for clicks that leave nothing selected, and those are
            ' ignored.
            Dim hasSelection As Boolean = GetSelectedItemCount(GetListViewSelectedItems(GetListView1(Me))) <> 0
            If Not hasSelection Then
                Return
            End If
            ' Sub-item 0 is the row's key as PopulateListView stored it. The key is saved even
            ' when the worker is busy, so the next run picks it up.
            _cachedRecords = GetSubItemText(GetSubItemAt(GetListViewItemSubItems(GetSelectedItemAt(GetListViewSelectedItems(GetListView1(Me)), 0)), 0))
            ' Both flags are set again on every start rather than once at load time.
            SetWorkerReportsProgress(GetFormCachedValue(Me), True)
            SetWorkerSupportsCancellation(GetFormCachedValue(Me), True)
            ' BackgroundWorker.RunWorkerAsync throws InvalidOperationException while a run is
            ' active, so a click during a run starts nothing.
            Dim isIdle As Boolean = Not IsWorkerBusy(GetFormCachedValue(Me))
            If isIdle Then
                ' The progress indicator is reset to 0 with its message, bound to its form, and
                ' shown before the worker starts, so it is visible from the first DoWork step.
                InvokeSinkValue(GetMyProgress1(Me), 0L)
                InvokeSinkMessage(GetMyProgress1(Me), ResolveResource(26188))
                StartSink(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                StartWorkerAsync(GetFormCachedValue(Me))
            End If
        End Sub

        ''' <summary>
        ''' DoWork handler that picks one of four DatabaseHelper queries and hands the resulting
        ''' DataTable to HandleDataTableLoaded on the form's thread.
        ''' </summary>
        Private Sub WireUpHandlers(e As Object, o As DoWorkEventArgs)
            ' When _isDirty is set, the date filter and sort fields are ignored and the unfiltered
            ' query is used.
            If _isDirty Then
                ' With textCompare False the comparison is binary, and VB treats Nothing as equal
                ' to "". So an unset key also takes the load-all branch.
                If CompareStrings(_cachedRecords, "", False) = 0 Then
                    ' Control.Invoke blocks this worker thread until HandleDataTableLoaded
                    ' returns, so the completion event follows the table handover.
                    InvokeOnControl(Me, New EventHandler(AddressOf HandleDataTableLoaded), New Object() {LoadDataSet()})
                Else
                    InvokeOnControl(Me, New EventHandler(AddressOf HandleDataTableLoaded), New Object() {QueryRecords(_cachedRecords)})
                End If
            Else
                ' When _isDirty is not set, _activeFilter and _sortOrder are read on the worker
                ' thread and passed through as the two range arguments.
                If CompareStrings(_cachedRecords, "", False) = 0 Then
                    InvokeOnControl(Me, New EventHandler(AddressOf HandleDataTableLoaded), New Object() {QueryData(_activeFilter, _sortOrder)})
                Else
                    InvokeOnControl(Me, New EventHandler(AddressOf HandleDataTableLoaded), New Object() {QueryRecordsWith(_cachedRecords, _activeFilter, _sortOrder)})
                End If
            End If
        End Sub

        ''' <summary>
        ''' Completion handler that hides the progress indicator and re-enables row loading in
        ''' SelectGridCell.
        ''' </summary>
        Private Sub OnLoadCompleted(e As Object, o As RunWorkerCompletedEventArgs)
            SetControlVisible(GetMyProgress1(Me), False)
            _isCanceled = True
        End Sub

        ''' <summary>
        ''' Handles a mouse click on a grid cell. It selects just the clicked row, makes the clicked
        ''' cell current and, when _isCanceled is True, reads that row into _currentRecord and the
        ''' editing controls.
        ''' </summary>
        Private Sub SelectGridCell(e As Object, o As DataGridViewCellMouseEventArgs)
            Try
                ' Header clicks report -1 for the row or column, so only left clicks on body cells
                ' pass. Any exception in the steps below ends the handler without a message.
                If GetMouseButton(o) = MouseButtons.Left And GetCellMouseRowIndex(o) > -1 And GetCellMouseColumnIndex(o) > -1 Then
                    ClearGridSelection(GetDataGridView1(Me))
                    ' Deselecting the previous current row separately covers a selection state
                    ' that ClearSelection alone does not reset.
                    SetRowSelected(GetGridCurrentRow(GetDataGridView1(Me)), False)
                    SetRowSelected(GetRowAt(GetGridRows(GetDataGridView1(Me)), GetCellMouseRowIndex(o)), True)
                    ' Setting CurrentCell can raise validation and may throw if the cell cannot
                    ' become current, which the outer Catch absorbs.
                    SetCurrentCell(GetDataGridView1(Me), GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), GetCellMouseRowIndex(o))), GetCellMouseColumnIndex(o)))
                    ' While a SaveWorker run started by RefreshRecordView leaves _isCanceled
                    ' False, clicks change only the selection and not the editor.
                    If _isCanceled Then
                        Try
                            Dim rowIndex As Long = -1L
                            ' The row index is read back from CurrentCell, so it matches the
                            ' clicked row only when the assignment above took effect.
                            rowIndex = GetCellRowIndex(GetCurrentCell(GetDataGridView1(Me)))
                            ' _currentRecord is replaced only if ReadRecord returns. DisplayRecord
                            ' may then throw partway, leaving some controls updated and others
                            ' not.
                            _currentRecord = GetRecordByIndex(Me, rowIndex)
                            ApplyRecord(Me, _currentRecord)
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Builds a TimestampRecord from grid row e by reading cells 0 through 17 in a fixed order.
        ''' Each cell has its own Try, so one bad cell resets only its field. If e is outside the
        ''' grid, every read throws and the whole record comes back with defaults instead of an
        ''' error.
        ''' </summary>
        Private Function ReadRecord(e As Long) As TimestampRecord
            Dim record As New TimestampRecord()
            Try
                ' CLng rounds to the nearest even number, so a cell holding 12.5 gives 12. DBNull
                ' or non-numeric text throws and yields 0.
                record.Ticks = ToLongValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 0)))
            Catch ex As Exception
                record.Ticks = 0L
            End Try
            Try
                ' CStr of a DBNull cell throws InvalidCastException, which turns an empty database
                ' value into "".
                record.Label = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 1)))
            Catch ex As Exception
                record.Label = ""
            End Try
            Try
                ' Val parses leading digits and always treats '.' as the decimal point, so "3.5kg"
                ' gives 3.5 and "abc" gives 0. Weight and Offset are read this way.
                record.Weight = ValToDouble(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 2)))
            Catch ex As Exception
                record.Weight = 0.0
            End Try
            Try
                record.Offset = ValToDouble(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 3)))
            Catch ex As Exception
                record.Offset = 0.0
            End Try
            Try
                ' Scale uses CDbl instead of Val. CDbl follows the current culture and throws on
                ' trailing text, so "3.5kg" here gives 0.0 where Weight would give 3.5.
                record.Scale = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 4)))
            Catch ex As Exception
                record.Scale = 0.0
            End Try
            Try
                record.Notes = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 5)))
            Catch ex As Exception
                record.Notes = ""
            End Try
            Try
                ' CDate parses strings by the current culture. DBNull or unparsable text falls
                ' through to the default below.
                record.StartedAt = ToDateValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 6)))
            Catch ex As Exception
                ' The default is the current local time formatted with resource 16046 and parsed
                ' back, so it keeps only what that format keeps. The same default is used for all
                ' five date fields.
                record.StartedAt = ParseDate(FormatText(GetNow(), ResolveResource(16046)))
            End Try
            Try
                record.Prefix = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 7)))
            Catch ex As Exception
                record.Prefix = ""
            End Try
            Try
                record.Suffix = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 8)))
            Catch ex As Exception
                record.Suffix = ""
            End Try
            Try
                record.CheckedAt = ToDateValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 9)))
            Catch ex As Exception
                record.CheckedAt = ParseDate(FormatText(GetNow(), ResolveResource(16046)))
            End Try
            Try
                record.Title = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 10)))
            Catch ex As Exception
                record.Title = ""
            End Try
            Try
                record.Summary = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 11)))
            Catch ex As Exception
                record.Summary = ""
            End Try
            Try
                record.CreatedAt = ToDateValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 12)))
            Catch ex As Exception
                record.CreatedAt = ParseDate(FormatText(GetNow(), ResolveResource(16046)))
            End Try
            Try
                record.UpdatedAt = ToDateValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 13)))
            Catch ex As Exception
                record.UpdatedAt = ParseDate(FormatText(GetNow(), ResolveResource(16046)))
            End Try
            Try
                record.LastSeenAt = ToDateValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 14)))
            Catch ex As Exception
                record.LastSeenAt = ParseDate(FormatText(GetNow(), ResolveResource(16046)))
            End Try
            Try
                record.Owner = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 15)))
            Catch ex As Exception
                record.Owner = ""
            End Try
            Try
                record.Marker = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 16)))
            Catch ex As Exception
                record.Marker = ""
            End Try
            Try
                record.Tag = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 17)))
            Catch ex As Exception
                record.Tag = ""
            End Try
            ' Ticks, CreatedAt, UpdatedAt and LastSeenAt travel with the record but are not among
            ' the fields that DisplayRecord shows.
            Return record
        End Function

        ''' <summary>
        ''' Copies the editable fields of a record into the text boxes and the two date pickers.
        ''' CollectRecordFromControls reads the same controls back.
        ''' </summary>
        Private Sub DisplayRecord(e As TimestampRecord)
            SetTextBoxText(GetTextBox1(Me), e.Label)
            ' Numbers are shown with Double.ToString, which uses the current culture's format.
            SetTextBoxText(GetTextBox3(Me), e.Weight.ToString())
            SetTextBoxText(GetTextBox4(Me), e.Offset.ToString())
            SetTextBoxText(GetTextBox5(Me), e.Title)
            ' DateTimePicker.Value throws ArgumentOutOfRangeException for dates outside MinDate to
            ' MaxDate. In that case the steps after it are skipped and the caller catches the
            ' exception.
            SetDateTimePickerValue(GetDateTimePicker1(Me), e.CheckedAt)
            SetTextBoxText(GetTextBox6(Me), e.Scale.ToString())
            SetTextBoxText(GetTextBox7(Me), e.Notes)
            SetDateTimePickerValue(GetDateTimePicker4(Me), e.StartedAt)
            SetTextBoxText(GetTextBox8(Me), e.Prefix)
            SetTextBoxText(GetTextBox10(Me), e.Owner)
            SetTextBoxText(GetTextBox11(Me), e.Marker)
            SetTextBoxText(GetTextBox9(Me), e.Suffix)
            SetTextBoxText(GetTextBox12(Me), e.Tag)
            ' Summary is shown in TextBox13 but CollectRecordFromControls does not read it back,
            ' so the Summary that SaveRecord and RefreshRecordView check is the one read from the
            ' grid.
            SetTextBoxText(GetTextBox13(Me), e.Summary)
        End Sub

        ''' <summary>
        ''' Writes the editing controls back into _currentRecord in place. _currentRecord must
        ''' already hold a record, normally one loaded by a grid click.
        ''' </summary>
        Private Sub CollectRecordFromControls()
            DirectCast(_currentRecord, TimestampRecord).Label = GetTextBoxText(GetTextBox1(Me))
            ' Val returns 0 for empty or non-numeric text and stops at the first non-numeric
            ' character, so "12abc" stores 12.
            DirectCast(_currentRecord, TimestampRecord).Weight = ParseStringNumber(GetTextBoxText(GetTextBox3(Me)))
            DirectCast(_currentRecord, TimestampRecord).Offset = ParseStringNumber(GetTextBoxText(GetTextBox4(Me)))
            DirectCast(_currentRecord, TimestampRecord).Title = GetTextBoxText(GetTextBox5(Me))
            DirectCast(_currentRecord, TimestampRecord).CheckedAt = GetDateTimePickerValue(GetDateTimePicker1(Me))
            DirectCast(_currentRecord, TimestampRecord).Scale = ParseStringNumber(GetTextBoxText(GetTextBox6(Me)))
            DirectCast(_currentRecord, TimestampRecord).Notes = GetTextBoxText(GetTextBox7(Me))
            DirectCast(_currentRecord, TimestampRecord).StartedAt = GetDateTimePickerValue(GetDateTimePicker4(Me))
            DirectCast(_currentRecord, TimestampRecord).Prefix = GetTextBoxText(GetTextBox8(Me))
            DirectCast(_currentRecord, TimestampRecord).Owner = GetTextBoxText(GetTextBox10(Me))
            DirectCast(_currentRecord, TimestampRecord).Marker = GetTextBoxText(GetTextBox11(Me))
            DirectCast(_currentRecord, TimestampRecord).Suffix = GetTextBoxText(GetTextBox9(Me))
            ' Ticks, Summary, CreatedAt, UpdatedAt and LastSeenAt keep the values read from the
            ' grid.
            DirectCast(_currentRecord, TimestampRecord).Tag = GetTextBoxText(GetTextBox12(Me))
        End Sub

        ''' <summary>
        ''' Save button handler. It copies the controls into _currentRecord, requires a nonzero
        ''' Ticks and a non-empty Summary, asks for confirmation, stores the record, and on success
        ''' reloads through SearchWorker.
        ''' </summary>
        Private Sub SaveRecord(e As Object, o As EventArgs)
            ' RefreshView copies the controls into _currentRecord, so the checks and the save
            ' below see the user's edits.
            RefreshView(Me)
            ' Both values come from the grid row rather than the editor, so a record never loaded
            ' from the grid fails here and shows message 35048.
            Dim isComplete As Boolean = DirectCast(_currentRecord, TimestampRecord).Ticks <> 0L And CompareStrings(DirectCast(_currentRecord, TimestampRecord).Summary, "", False) <> 0
            If isComplete Then
                Dim prompt As New PromptForm(DirectCast(ResolveResource(35026), String), DirectCast(ResolveResource(16034), String))
                ' Any result other than OK, including closing the prompt, abandons the save with
                ' no message.
                isComplete = ShowFormDialog(prompt) = DialogResult.OK
                If Not isComplete Then
                    Return
                End If
                ' DatabaseHelper.SaveRecord both stores the record and supplies this Boolean, and
                ' the Boolean alone chooses between the saved and the failure message.
                Dim isValid As Boolean = ValidateInput(_currentRecord)
                If isValid Then
                    SetWorkerReportsProgress(GetFormCachedValue(Me), True)
                    SetWorkerSupportsCancellation(GetFormCachedValue(Me), True)
                    ' A reload starts only if SearchWorker is idle. The saved message below is
                    ' shown either way.
                    isValid = Not IsWorkerBusy(GetFormCachedValue(Me))
                    If isValid Then
                        InvokeSinkValue(GetMyProgress1(Me), 0L)
                        InvokeSinkMessage(GetMyProgress1(Me), ResolveResource(26188))
                        StartSink(GetMyProgress1(Me))
                        SetControlVisible(GetMyProgress1(Me), True)
                        StartWorkerAsync(GetFormCachedValue(Me))
                    End If
                    ' The modal dialog keeps pumping messages, so a reload started above can hand
                    ' its table to the form while the message is open.
                    Dim savedMessage As New DraggableForm(DirectCast(ResolveResource(27674), String), DirectCast(ResolveResource(3332), String))
                    ShowFormDialog(savedMessage)
                Else
                    Dim invalidMessage As New DraggableForm(DirectCast(ResolveResource(27688), String), DirectCast(ResolveResource(3332), String))
                    ShowFormDialog(invalidMessage)
                End If
            Else
                Dim missingMessage As New DraggableForm(DirectCast(ResolveResource(35048), String), DirectCast(ResolveResource(3332), String))
                ShowFormDialog(missingMessage)
            End If
        End Sub

        ''' <summary>
        ''' Starts SearchWorker with a fresh progress indicator unless a run is already active. The
        ''' run uses whatever key _cachedRecords holds from the last list click.
        ''' </summary>
        Private Sub ToggleBusyState(e As Object, o As EventArgs)
            SetWorkerReportsProgress(GetFormCachedValue(Me), True)
            SetWorkerSupportsCancellation(GetFormCachedValue(Me), True)
            Dim isIdle As Boolean = Not IsWorkerBusy(GetFormCachedValue(Me))
            If Not isIdle Then
                Return
            End If
            InvokeSinkValue(GetMyProgress1(Me), 0L)
            InvokeSinkMessage(GetMyProgress1(Me), ResolveResource(26188))
            StartSink(GetMyProgress1(Me))
            SetControlVisible(GetMyProgress1(Me), True)
            StartWorkerAsync(GetFormCachedValue(Me))
        End Sub

        ''' <summary>
        ''' Starts SaveWorker, whose DoWork fetches a table for the current record's Summary.
        ''' Nothing happens when the Summary is blank or only spaces.
        ''' </summary>
        Private Sub RefreshRecordView(e As Object, o As EventArgs)
            ' Trim of Nothing returns "", so a record with no Summary is treated as blank.
            Dim hasSummary As Boolean = CompareStrings(TrimText(DirectCast(_currentRecord, TimestampRecord).Summary), "", False) <> 0
            If Not hasSummary Then
                Return
            End If
            ' ReadDesignerValue returns SaveWorker, not the SearchWorker used by the other start
            ' paths.
            SetWorkerReportsProgress(ReadDesignerValue(Me), True)
            SetWorkerSupportsCancellation(ReadDesignerValue(Me), True)
            hasSummary = Not IsWorkerBusy(ReadDesignerValue(Me))
            If hasSummary Then
                InvokeSinkValue(GetMyProgress1(Me), 0L)
                InvokeSinkMessage(GetMyProgress1(Me), ResolveResource(26188))
                StartSink(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                ' Clearing _isCanceled stops grid clicks from loading rows into the editor.
                ' PopulateListView and OnLoadCompleted set it back to True, but OnFetchCompleted
                ' does not.
                _isCanceled = False
                StartWorkerAsync(ReadDesignerValue(Me))
            End If
        End Sub

        ''' <summary>
        ''' DoWork handler that queries DatabaseHelper.QueryTable with the current record's Summary
        ''' as the key. Because Control.Invoke is synchronous, OnFetchCompleted runs only after
        ''' HandleDataTableLoaded has returned.
        ''' </summary>
        Private Sub BeginFetch(e As Object, o As DoWorkEventArgs)
            ' The Summary is read on the worker thread, and the result reaches HandleDataTableLoaded on
            ' the form's thread.
            InvokeOnControl(Me, New EventHandler(AddressOf HandleDataTableLoaded), New Object() {GetHelperResult(DirectCast(_currentRecord, TimestampRecord).Summary)})
        End Sub

        ''' <summary>
        ''' Only hides the progress indicator and leaves _isCanceled unchanged.
        ''' </summary>
        Private Sub OnFetchCompleted(e As Object, o As RunWorkerCompletedEventArgs)
            SetControlVisible(GetMyProgress1(Me), False)
        End Sub

        ''' <summary>
        ''' Exports DataGridView1 through ExportHelper using two resource strings, and shows the
        ''' done message only when the export reports True.
        ''' </summary>
        Private Sub CheckAndNotify(e As Object, o As EventArgs)
            Dim exported As Boolean = ExportHelper.ExportGridWithDialog(GetDataGridView1(Me), DirectCast(ResolveResource(26216), String), DirectCast(ResolveResource(3540), String))
            If Not exported Then
                Return
            End If
            Dim doneMessage As New DraggableForm(DirectCast(ResolveResource(26228), String), DirectCast(ResolveResource(3332), String))
            ShowFormDialog(doneMessage)
        End Sub

        ''' <summary>
        ''' Each of the four action buttons sends a key sequence from its own resource, as if typed,
        ''' to whichever control has focus.
        ''' </summary>
        Private Sub OnActionOneClick(e As Object, o As EventArgs)
            SendKeystrokes(ResolveResource(23744))
        End Sub

        Private Sub OnActionTwoClick(e As Object, o As EventArgs)
            SendKeystrokes(ResolveResource(23752))
        End Sub

        Private Sub OnActionThreeClick(e As Object, o As EventArgs)
            SendKeystrokes(ResolveResource(23760))
        End Sub

        Private Sub OnActionFourClick(e As Object, o As EventArgs)
            SendKeystrokes(ResolveResource(23768))
        End Sub

        ''' <summary>
        ''' Every user-visible text in this file is looked up here by numeric id through
        ''' Localization3.ResourceLookup.
        ''' </summary>
        Friend Shared Function ResolveResource(id As Integer) As String
            Return Localization3.ResourceLookup.GetString(id)
        End Function
        ''' <summary>
        ''' Returns the VB My.Forms collection of default form instances.
        ''' </summary>
        Friend Shared Function GetSharedDataSource() As Object
            Return My.Forms
        End Function
        ''' <summary>
        ''' The member is resolved by name at run time through late binding, so a missing member
        ''' fails only when this is called.
        ''' </summary>
        Friend Shared Function GetBillingItem(forms As Object) As Object
            Return forms.快递出账易综合版
        End Function
        ''' <summary>
        ''' A handler added here must be removed with the same delegate instance through the
        ''' matching Detach call.
        ''' </summary>
        Friend Shared Sub AttachChangeListener(hub As Global.Events.EventHub, handler As Global.Events.EventHub.ProgressHandler)
            hub.AddProgressHandler(handler)
        End Sub
        Friend Shared Sub DetachChangeListener(hub As Global.Events.EventHub, handler As Global.Events.EventHub.ProgressHandler)
            hub.RemoveProgressHandler(handler)
        End Sub
        Friend Shared Sub AttachErrorListener(hub As Global.Events.EventHub, handler As Global.Events.EventHub.StringEventHandler)
            hub.AddStatusHandler(handler)
        End Sub
        Friend Shared Sub DetachErrorListener(hub As Global.Events.EventHub, handler As Global.Events.EventHub.StringEventHandler)
            hub.RemoveStatusHandler(handler)
        End Sub
        Friend Shared Sub RefreshFormData(f As ReportForm)
            f.ClearPendingState()
        End Sub
        Friend Shared Sub ResetFormState(f As ReportForm)
            f.ReleaseResources()
        End Sub
        ''' <summary>
        ''' Despite its name, this copies the editing controls into _currentRecord rather than
        ''' redrawing anything.
        ''' </summary>
        Friend Shared Sub RefreshView(f As ReportForm)
            f.CollectRecordFromControls()
        End Sub
        ''' <summary>
        ''' Shared entry points that forward to the private row reader and display method of the
        ''' given form.
        ''' </summary>
        Friend Shared Function GetRecordByIndex(f As ReportForm, index As Long) As TimestampRecord
            Return f.ReadRecord(index)
        End Function
        Friend Shared Sub ApplyRecord(f As ReportForm, record As Object)
            f.DisplayRecord(record)
        End Sub
        ''' <summary>
        ''' Five accessors that return the form's workers: IndexWorker, LoadWorker, SearchWorker,
        ''' SaveWorker and ScanWorker, in that order.
        ''' </summary>
        Friend Shared Function GetFormInternalValue(f As ReportForm) As BackgroundWorker
            Return f.IndexWorker
        End Function
        Friend Shared Function GetFormOwnedValue(f As ReportForm) As BackgroundWorker
            Return f.LoadWorker
        End Function
        Friend Shared Function GetFormCachedValue(f As ReportForm) As BackgroundWorker
            Return f.SearchWorker
        End Function
        Friend Shared Function ReadDesignerValue(f As ReportForm) As BackgroundWorker
            Return f.SaveWorker
        End Function
        Friend Shared Function GetInternalValue(f As ReportForm) As BackgroundWorker
            Return f.ScanWorker
        End Function
        Friend Shared Sub SetWorkerReportsProgress(w As BackgroundWorker, value As Boolean)
            w.WorkerReportsProgress = value
        End Sub
        Friend Shared Sub SetWorkerSupportsCancellation(w As BackgroundWorker, value As Boolean)
            w.WorkerSupportsCancellation = value
        End Sub
        Friend Shared Function IsWorkerBusy(w As BackgroundWorker) As Boolean
            Return w.IsBusy
        End Function
        ''' <summary>
        ''' RunWorkerAsync throws InvalidOperationException if the worker is busy, which is why
        ''' every caller checks IsWorkerBusy first.
        ''' </summary>
        Friend Shared Sub StartWorkerAsync(w As BackgroundWorker)
            w.RunWorkerAsync()
        End Sub
        Friend Shared Sub InvokeSinkValue(p As Utilities2.ProgressIndicator, value As Long)
            p.Value = value
        End Sub
        Friend Shared Sub InvokeSinkMessage(p As Utilities2.ProgressIndicator, text As String)
            p.ProgressText = text
        End Sub
        ''' <summary>
        ''' Binds the indicator to the form that contains it before it is shown.
        ''' </summary>
        Friend Shared Sub StartSink(p As Utilities2.ProgressIndicator)
            p.InitProgress(p.FindForm())
        End Sub
        Friend Shared Function GetMyProgress1(f As ReportForm) As Utilities2.ProgressIndicator
            Return f.MyProgress1
        End Function
        Friend Shared Sub SetControlVisible(c As Control, value As Boolean)
            c.Visible = value
        End Sub
        ''' <summary>
        ''' Only args(0) is used, and it is passed as the handler's sender with EventArgs.Empty.
        ''' HandleDataTableLoaded therefore receives the DataTable as its sender. Invoke waits until
        ''' the handler finishes on the form's thread.
        ''' </summary>
        Friend Shared Sub InvokeOnControl(c As Control, handler As EventHandler, args As Object())
            c.Invoke(handler, New Object() {args(0), EventArgs.Empty})
        End Sub
        ''' <summary>
        ''' Modal: it returns only after the dialog closes.
        ''' </summary>
        Friend Shared Function ShowFormDialog(f As Form) As DialogResult
            Return f.ShowDialog()
        End Function
        ''' <summary>
        ''' SendKeys.Send needs a running message loop, which the form's thread provides for these
        ''' button handlers.
        ''' </summary>
        Friend Shared Sub SendKeystrokes(keys As Object)
            SendKeys.Send(CStr(keys))
        End Sub
        ''' <summary>
        ''' Runs queued messages now, so handlers of this form, such as another list click, can run
        ''' in the middle of the caller's loop.
        ''' </summary>
        Friend Shared Sub ProcessPendingEvents()
            Application.DoEvents()
        End Sub
        ''' <summary>
        ''' Returns 0 when equal. With textCompare False the comparison is ordinal, and Nothing
        ''' compares equal to "".
        ''' </summary>
        Friend Shared Function CompareStrings(a As Object, b As Object, textCompare As Boolean) As Integer
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(a), CStr(b), textCompare)
        End Function
        Friend Shared Function TrimText(value As Object) As String
            Return Trim(CStr(value))
        End Function
        Friend Shared Function ToStringValue(value As Object) As String
            Return CStr(value)
        End Function
        ''' <summary>
        ''' CLng accepts numeric strings and rounds halves to even. It throws for DBNull and
        ''' non-numeric text.
        ''' </summary>
        Friend Shared Function ToLongValue(value As Object) As Long
            Return CLng(value)
        End Function
        Friend Shared Function ToDoubleValue(value As Object) As Double
            Return CDbl(value)
        End Function
        ''' <summary>
        ''' Val never throws on ordinary text. It reads leading numeric characters, so "7.5 m" gives
        ''' 7.5 and "m" gives 0.
        ''' </summary>
        Friend Shared Function ValToDouble(value As Object) As Double
            Return Val(value)
        End Function
        Friend Shared Function ParseStringNumber(value As String) As Double
            Return Val(value)
        End Function
        ''' <summary>
        ''' CDate converts strings by the current culture and throws when the text is not a date.
        ''' </summary>
        Friend Shared Function ToDateValue(value As Object) As Date
            Return CDate(value)
        End Function
        Friend Shared Function ParseDate(value As String) As Date
            Return CDate(value)
        End Function
        ''' <summary>
        ''' VB Format applied to the value with the given format string.
        ''' </summary>
        Friend Shared Function FormatText(value As Object, style As String) As String
            Return Format(value, style)
        End Function
        Friend Shared Function GetNow() As Date
            Return Now
        End Function
        ''' <summary>
        ''' CStr on a Double uses the current culture, so the decimal separator may be a comma.
        ''' </summary>
        Friend Shared Function DoubleToText(value As Double) As String
            Return CStr(value)
        End Function
        ''' <summary>
        ''' UBound returns -1 for an empty array. It throws when the value is Nothing or when the
        ''' rank exceeds the array's rank.
        ''' </summary>
        Friend Shared Function GetArrayUpperBound(a As Object, rank As Integer) As Long
            Return UBound(a, rank)
        End Function
        Friend Shared Function GetListView1(f As ReportForm) As ListView
            Return f.ListView1
        End Function
        Friend Shared Function GetListViewItems(lv As ListView) As ListView.ListViewItemCollection
            Return lv.Items
        End Function
        Friend Shared Sub ClearListViewItems(items As ListView.ListViewItemCollection)
            items.Clear()
        End Sub
        Friend Shared Sub AddListViewItem(items As ListView.ListViewItemCollection, item As ListViewItem)
            items.Add(item)
        End Sub
        Friend Shared Function GetListViewItemSubItems(item As ListViewItem) As ListViewItem.ListViewSubItemCollection
            Return item.SubItems
        End Function
        Friend Shared Sub AddSubItemText(subItems As ListViewItem.ListViewSubItemCollection, text As String)
            subItems.Add(text)
        End Sub
        Friend Shared Function GetListViewSelectedItems(lv As ListView) As ListView.SelectedListViewItemCollection
            Return lv.SelectedItems
        End Function
        Friend Shared Function GetSelectedItemCount(items As ListView.SelectedListViewItemCollection) As Integer
            Return items.Count
        End Function
        Friend Shared Function GetSelectedItemAt(items As ListView.SelectedListViewItemCollection, index As Integer) As ListViewItem
            Return items(index)
        End Function
        ''' <summary>
        ''' Index 0 is the item's own text. Later indexes are the columns added with AddSubItemText.
        ''' </summary>
        Friend Shared Function GetSubItemAt(subItems As ListViewItem.ListViewSubItemCollection, index As Integer) As ListViewItem.ListViewSubItem
            Return subItems(index)
        End Function
        Friend Shared Function GetSubItemText(subItem As ListViewItem.ListViewSubItem) As String
            Return subItem.Text
        End Function
        Friend Shared Sub SetLabelText(l As Label, text As String)
            l.Text = text
        End Sub
        Friend Shared Function GetLabel3(f As ReportForm) As Label
            Return f.Label3
        End Function
        Friend Shared Function GetLabel5(f As ReportForm) As Label
            Return f.Label5
        End Function
        Friend Shared Function GetLabel7(f As ReportForm) As Label
            Return f.Label7
        End Function
        Friend Shared Function GetLabel10(f As ReportForm) As Label
            Return f.Label10
        End Function
        Friend Shared Function GetDataGridView1(f As ReportForm) As DataGridView
            Return f.DataGridView1
        End Function
        Friend Shared Function GetGridRows(g As DataGridView) As DataGridViewRowCollection
            Return g.Rows
        End Function
        Friend Shared Function GetRowAt(rows As DataGridViewRowCollection, index As Integer) As DataGridViewRow
            Return rows(index)
        End Function
        Friend Shared Function GetRowCells(row As DataGridViewRow) As DataGridViewCellCollection
            Return row.Cells
        End Function
        Friend Shared Function GetCellAt(cells As DataGridViewCellCollection, index As Integer) As DataGridViewCell
            Return cells(index)
        End Function
        Friend Shared Function GetCellValue(cell As DataGridViewCell) As Object
            Return cell.Value
        End Function
        Friend Shared Function GetGridColumns(g As DataGridView) As DataGridViewColumnCollection
            Return g.Columns
        End Function
        ''' <summary>
        ''' The index must be less than the column count, or ArgumentOutOfRangeException is thrown.
        ''' </summary>
        Friend Shared Function GetGridColumnAt(columns As DataGridViewColumnCollection, index As Integer) As DataGridViewColumn
            Return columns(index)
        End Function
        Friend Shared Sub SetGridColumnWidth(column As DataGridViewColumn, width As Integer)
            column.Width = width
        End Sub
        Friend Shared Sub ClearGridSelection(g As DataGridView)
            g.ClearSelection()
        End Sub
        Friend Shared Function GetGridCurrentRow(g As DataGridView) As DataGridViewRow
            Return g.CurrentRow
        End Function
        ''' <summary>
        ''' Selecting a row adds it to the grid's SelectedRows collection.
        ''' </summary>
        Friend Shared Sub SetRowSelected(row As DataGridViewRow, value As Boolean)
            row.Selected = value
        End Sub
        Friend Shared Function GetCurrentCell(g As DataGridView) As DataGridViewCell
            Return g.CurrentCell
        End Function
        ''' <summary>
        ''' Assigning CurrentCell moves focus and can run cell validation before the change takes
        ''' effect.
        ''' </summary>
        Friend Shared Sub SetCurrentCell(g As DataGridView, cell As DataGridViewCell)
            g.CurrentCell = cell
        End Sub
        Friend Shared Function GetCellRowIndex(cell As DataGridViewCell) As Integer
            Return cell.RowIndex
        End Function
        Friend Shared Function GetMouseButton(e As MouseEventArgs) As MouseButtons
            Return e.Button
        End Function
        ''' <summary>
        ''' Both cell indexes are -1 when the click lands on a header.
        ''' </summary>
        Friend Shared Function GetCellMouseRowIndex(e As DataGridViewCellMouseEventArgs) As Integer
            Return e.RowIndex
        End Function
        Friend Shared Function GetCellMouseColumnIndex(e As DataGridViewCellMouseEventArgs) As Integer
            Return e.ColumnIndex
        End Function
        Friend Shared Function GetTextBoxText(t As TextBox) As String
            Return t.Text
        End Function
        Friend Shared Sub SetTextBoxText(t As TextBox, value As Object)
            t.Text = CStr(value)
        End Sub
        ''' <summary>
        ''' Returns the picker's Date including its time part.
        ''' </summary>
        Friend Shared Function GetDateTimePickerValue(p As DateTimePicker) As Date
            Return p.Value
        End Function
        ''' <summary>
        ''' Values outside the picker's MinDate to MaxDate range throw ArgumentOutOfRangeException.
        ''' </summary>
        Friend Shared Sub SetDateTimePickerValue(p As DateTimePicker, value As Date)
            p.Value = value
        End Sub
        Friend Shared Function GetDateTimePicker1(f As ReportForm) As DateTimePicker
            Return f.DateTimePicker1
        End Function
        Friend Shared Function GetDateTimePicker4(f As ReportForm) As DateTimePicker
            Return f.DateTimePicker4
        End Function
        Friend Shared Function GetTextBox1(f As ReportForm) As TextBox
            Return f.TextBox1
        End Function
        Friend Shared Function GetTextBox3(f As ReportForm) As TextBox
            Return f.TextBox3
        End Function
        Friend Shared Function GetTextBox4(f As ReportForm) As TextBox
            Return f.TextBox4
        End Function
        Friend Shared Function GetTextBox5(f As ReportForm) As TextBox
            Return f.TextBox5
        End Function
        Friend Shared Function GetTextBox6(f As ReportForm) As TextBox
            Return f.TextBox6
        End Function
        Friend Shared Function GetTextBox7(f As ReportForm) As TextBox
            Return f.TextBox7
        End Function
        Friend Shared Function GetTextBox8(f As ReportForm) As TextBox
            Return f.TextBox8
        End Function
        Friend Shared Function GetTextBox9(f As ReportForm) As TextBox
            Return f.TextBox9
        End Function
        Friend Shared Function GetTextBox10(f As ReportForm) As TextBox
            Return f.TextBox10
        End Function
        Friend Shared Function GetTextBox11(f As ReportForm) As TextBox
            Return f.TextBox11
        End Function
        Friend Shared Function GetTextBox12(f As ReportForm) As TextBox
            Return f.TextBox12
        End Function
        Friend Shared Function GetTextBox13(f As ReportForm) As TextBox
            Return f.TextBox13
        End Function
        ''' <summary>
        ''' These wrappers each forward to one DatabaseHelper call.
        ''' </summary>
        Friend Shared Function ExecuteQueryWithArgs(key As Object, startPicker As Object, endPicker As Object) As Vector3
            Return Global.Database.DatabaseHelper.FindRecordByFilters(key, startPicker, endPicker)
        End Function
        ''' <summary>
        ''' Returns one three-component figure per key, which PopulateListView shows and sums.
        ''' </summary>
        Friend Shared Function LoadDataSetFor(key As Object) As Vector3
            Return Global.Database.DatabaseHelper.FindRecordByKey(key)
        End Function
        Friend Shared Function LoadDataSet() As DataTable
            Return Global.Database.DatabaseHelper.LoadAllTable()
        End Function
        ''' <summary>
        ''' Loads the table for a single key chosen from the list.
        ''' </summary>
        Friend Shared Function QueryRecords(key As Object) As DataTable
            Return Global.Database.DatabaseHelper.QueryTableByKey(key)
        End Function
        Friend Shared Function QueryData(startPicker As Object, endPicker As Object) As DataTable
            Return Global.Database.DatabaseHelper.LoadTable(startPicker, endPicker)
        End Function
        Friend Shared Function QueryRecordsWith(key As Object, startPicker As Object, endPicker As Object) As DataTable
            Return Global.Database.DatabaseHelper.LoadFilteredTable(key, startPicker, endPicker)
        End Function
        ''' <summary>
        ''' Loads the table keyed by a record's Summary for BeginFetch.
        ''' </summary>
        Friend Shared Function GetHelperResult(key As Object) As DataTable
            Return Global.Database.DatabaseHelper.QueryTable(key)
        End Function
        ''' <summary>
        ''' Despite its name, this calls DatabaseHelper.SaveRecord, and its Boolean result is what
        ''' SaveRecord reports to the user.
        ''' </summary>
        Friend Shared Function ValidateInput(record As Object) As Boolean
            Return Global.Database.DatabaseHelper.SaveRecord(record)
        End Function
    End Class
End Namespace
