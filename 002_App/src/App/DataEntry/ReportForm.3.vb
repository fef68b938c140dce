Imports System.ComponentModel
Imports App.Dialogs
Imports App.Dialogs3
Imports App.Timing
Imports DataExport2
Imports Metrics

Namespace App.DataEntry
    Partial Friend Class ReportForm
        Inherits Form

        Private Sub PopulateListView(e As Object, o As RunWorkerCompletedEventArgs)
            ClearListViewItems(GetListViewItems(GetListView1(Me)))
            ' The list is always cleared first. When no rows are pending, it stays empty and the
            ' total labels keep their previous text.
            If _hasPendingRows Then
                Dim total As New Vector3()
                ' The upper bound is inclusive, so an array with bounds 0 to 4 yields five rows.
                For index As Long = 0 To GetArrayUpperBound(_items, 1)
                    ' This pumps pending events inside the loop so the form stays responsive while
                    ' rows are added.
                    ProcessPendingEvents()
                    Dim item As New ListViewItem(DirectCast(DirectCast(_items, Object())(CInt(index)), String))
                    Dim record As New Vector3()
                    record = DirectCast(LoadDataSetFor(DirectCast(_items, Object())(CInt(index))), Vector3)
                    AddSubItemText(GetListViewItemSubItems(item), DoubleToText(record.X))
                    AddSubItemText(GetListViewItemSubItems(item), DoubleToText(record.Y))
                    AddSubItemText(GetListViewItemSubItems(item), DoubleToText(record.Z))
                    ' The fourth column is Y minus Z for the row. For example, Y 120 and Z 45 show
                    ' 75.
                    AddSubItemText(GetListViewItemSubItems(item), DoubleToText(record.Y - record.Z))
                    total.X = total.X + record.X
                    total.Y = total.Y + record.Y
                    total.Z = total.Z + record.Z
                    AddListViewItem(GetListViewItems(GetListView1(Me)), item)
                Next
                SetLabelText(GetLabel3(Me), DoubleToText(total.X))
                SetLabelText(GetLabel5(Me), DoubleToText(total.Y))
                SetLabelText(GetLabel7(Me), DoubleToText(total.Z))
                ' The label shows total Y minus total Z, which equals the sum of the per-row
                ' differences. For example, rows with (120, 45) and (80, 30) give 200 - 75 = 125.
                SetLabelText(GetLabel10(Me), DoubleToText(total.Y - total.Z))
            End If
            ' A failure to size the first grid column is ignored so the progress bar is still
            ' hidden below.
            Try
                SetGridColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView1(Me)), 0), 50)
            Catch ex As Exception
            End Try
            SetControlVisible(GetMyProgress1(Me), False)
            _isCanceled = True
        End Sub

        Private Sub HandleListMouseClick(e As Object, o As MouseEventArgs)
            Dim hasSelection As Boolean = GetSelectedItemCount(GetListViewSelectedItems(GetListView1(Me))) <> 0
            If Not hasSelection Then
                Return
            End If
            ' This stores the first column text of the first selected item. It is stored even when
            ' the worker is busy, so the next run filters by it.
            _cachedRecords = GetSubItemText(GetSubItemAt(GetListViewItemSubItems(GetSelectedItemAt(GetListViewSelectedItems(GetListView1(Me)), 0)), 0))
            SetWorkerReportsProgress(GetFormCachedValue(Me), True)
            SetWorkerSupportsCancellation(GetFormCachedValue(Me), True)
            ' A click while the worker is busy starts nothing.
            Dim isIdle As Boolean = Not IsWorkerBusy(GetFormCachedValue(Me))
            If isIdle Then
                InvokeSinkValue(GetMyProgress1(Me), 0L)
                InvokeSinkMessage(GetMyProgress1(Me), ResolveResource(26188))
                StartSink(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                StartWorkerAsync(GetFormCachedValue(Me))
            End If
        End Sub

        ''' <summary>
        ''' This runs on the worker thread. The query in each branch is evaluated here, before the
        ''' call, and only its result is passed to the handler, which InvokeOnControl runs on the
        ''' form's thread. _isDirty picks the handler pair, and an empty selection uses the
        ''' unfiltered query. For example, a selection of "A12" with _isDirty False goes to
        ''' QueryRecordsWith("A12", filter, order).
        ''' </summary>
        Private Sub WireUpHandlers(e As Object, o As DoWorkEventArgs)
            If _isDirty Then
                If CompareStrings(_cachedRecords, "", False) = 0 Then
                    InvokeOnControl(Me, New EventHandler(AddressOf OnRowDeleted), New Object() {LoadDataSet()})
                Else
                    InvokeOnControl(Me, New EventHandler(AddressOf OnRowDeleting), New Object() {QueryRecords(_cachedRecords)})
                End If
            Else
                If CompareStrings(_cachedRecords, "", False) = 0 Then
                    InvokeOnControl(Me, New EventHandler(AddressOf OnColumnChanged), New Object() {QueryData(_activeFilter, _sortOrder)})
                Else
                    InvokeOnControl(Me, New EventHandler(AddressOf OnColumnChanging), New Object() {QueryRecordsWith(_cachedRecords, _activeFilter, _sortOrder)})
                End If
            End If
        End Sub

        Private Sub OnLoadCompleted(e As Object, o As RunWorkerCompletedEventArgs)
            SetControlVisible(GetMyProgress1(Me), False)
            _isCanceled = True
        End Sub

        Private Sub SelectGridCell(e As Object, o As DataGridViewCellMouseEventArgs)
            Try
                ' A row or column index of -1 means a header was clicked, and only left clicks on
                ' real cells select a row.
                If GetMouseButton(o) = MouseButtons.Left And GetCellMouseRowIndex(o) > -1 And GetCellMouseColumnIndex(o) > -1 Then
                    ClearGridSelection(GetDataGridView1(Me))
                    ' The old current row is deselected before the clicked row is selected, so
                    ' only one row stays selected.
                    SetRowSelected(GetGridCurrentRow(GetDataGridView1(Me)), False)
                    SetRowSelected(GetRowAt(GetGridRows(GetDataGridView1(Me)), GetCellMouseRowIndex(o)), True)
                    SetCurrentCell(GetDataGridView1(Me), GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), GetCellMouseRowIndex(o))), GetCellMouseColumnIndex(o)))
                    ' The row is still highlighted while loading is blocked; only the edit fields
                    ' stay unchanged.
                    If _isCanceled Then
                        Try
                            Dim rowIndex As Long = -1L
                            rowIndex = GetCellRowIndex(GetCurrentCell(GetDataGridView1(Me)))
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
        ''' Each cell sits in its own Try, so one unreadable cell falls back to its default without
        ''' losing the rest of the row. Strings become "", numbers become 0, and dates become the
        ''' current time formatted and re-parsed. The cell indexes 0 to 17 must match the grid's
        ''' column order.
        ''' </summary>
        Private Function ReadRecord(e As Long) As TimestampRecord
            Dim record As New TimestampRecord()
            Try
                record.Ticks = ToLongValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 0)))
            Catch ex As Exception
                ' A Ticks of 0 makes SaveRecord reject the record as incomplete.
                record.Ticks = 0L
            End Try
            Try
                record.Label = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 1)))
            Catch ex As Exception
                record.Label = ""
            End Try
            Try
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
                record.StartedAt = ToDateValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(e))), 6)))
            Catch ex As Exception
                ' The same now-based fallback is used for every date field, so a blank cell is
                ' indistinguishable from one holding the current time.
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
            Return record
        End Function

        ''' <summary>
        ''' Ticks and the CreatedAt, UpdatedAt and LastSeenAt dates have no field here. Summary is
        ''' shown but not read back.
        ''' </summary>
        Private Sub DisplayRecord(e As TimestampRecord)
            SetTextBoxText(GetTextBox1(Me), e.Label)
            SetTextBoxText(GetTextBox3(Me), e.Weight.ToString())
            SetTextBoxText(GetTextBox4(Me), e.Offset.ToString())
            SetTextBoxText(GetTextBox5(Me), e.Title)
            SetDateTimePickerValue(GetDateTimePicker1(Me), e.CheckedAt)
            SetTextBoxText(GetTextBox6(Me), e.Scale.ToString())
            SetTextBoxText(GetTextBox7(Me), e.Notes)
            SetDateTimePickerValue(GetDateTimePicker4(Me), e.StartedAt)
            SetTextBoxText(GetTextBox8(Me), e.Prefix)
            SetTextBoxText(GetTextBox10(Me), e.Owner)
            SetTextBoxText(GetTextBox11(Me), e.Marker)
            SetTextBoxText(GetTextBox9(Me), e.Suffix)
            SetTextBoxText(GetTextBox12(Me), e.Tag)
            SetTextBoxText(GetTextBox13(Me), e.Summary)
        End Sub

        ''' <summary>
        ''' Ticks, Summary and the CreatedAt, UpdatedAt and LastSeenAt dates are not copied from the
        ''' controls, so they keep whatever ReadRecord or ApplyRecord gave them.
        ''' </summary>
        Private Sub CollectRecordFromControls()
            DirectCast(_currentRecord, TimestampRecord).Label = GetTextBoxText(GetTextBox1(Me))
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
            DirectCast(_currentRecord, TimestampRecord).Tag = GetTextBoxText(GetTextBox12(Me))
        End Sub

        Private Sub SaveRecord(e As Object, o As EventArgs)
            RefreshView(Me)
            ' Both sides of the VB And are always evaluated. A record counts as complete only with
            ' nonzero Ticks and a non-empty Summary. Neither field is written back by
            ' CollectRecordFromControls, so both keep the values read from the grid.
            Dim isComplete As Boolean = DirectCast(_currentRecord, TimestampRecord).Ticks <> 0L And CompareStrings(DirectCast(_currentRecord, TimestampRecord).Summary, "", False) <> 0
            If isComplete Then
                Dim prompt As New PromptForm(DirectCast(ResolveResource(35026), String), DirectCast(ResolveResource(16034), String))
                ' Any result other than OK leaves without showing a message.
                isComplete = ShowFormDialog(prompt) = DialogResult.OK
                If Not isComplete Then
                    Return
                End If
                ' Validation runs only after the user has confirmed.
                Dim isValid As Boolean = ValidateInput(_currentRecord)
                If isValid Then
                    SetWorkerReportsProgress(GetFormCachedValue(Me), True)
                    SetWorkerSupportsCancellation(GetFormCachedValue(Me), True)
                    isValid = Not IsWorkerBusy(GetFormCachedValue(Me))
                    If isValid Then
                        InvokeSinkValue(GetMyProgress1(Me), 0L)
                        InvokeSinkMessage(GetMyProgress1(Me), ResolveResource(26188))
                        StartSink(GetMyProgress1(Me))
                        SetControlVisible(GetMyProgress1(Me), True)
                        StartWorkerAsync(GetFormCachedValue(Me))
                    End If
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

        Private Sub ToggleBusyState(e As Object, o As EventArgs)
            SetWorkerReportsProgress(GetFormCachedValue(Me), True)
            SetWorkerSupportsCancellation(GetFormCachedValue(Me), True)
            ' Progress settings are reapplied on each call, but the worker starts only when idle.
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

        Private Sub RefreshRecordView(e As Object, o As EventArgs)
            ' Summary is trimmed first, so a whitespace-only Summary counts as missing and nothing
            ' starts.
            Dim hasSummary As Boolean = CompareStrings(TrimText(DirectCast(_currentRecord, TimestampRecord).Summary), "", False) <> 0
            If Not hasSummary Then
                Return
            End If
            SetWorkerReportsProgress(ReadDesignerValue(Me), True)
            SetWorkerSupportsCancellation(ReadDesignerValue(Me), True)
            hasSummary = Not IsWorkerBusy(ReadDesignerValue(Me))
            If hasSummary Then
                InvokeSinkValue(GetMyProgress1(Me), 0L)
                InvokeSinkMessage(GetMyProgress1(Me), ResolveResource(26188))
                StartSink(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                ' Cleared before the worker starts, so a grid click during the fetch cannot
                ' replace _currentRecord while its Summary is being queried.
                _isCanceled = False
                StartWorkerAsync(ReadDesignerValue(Me))
            End If
        End Sub

        Private Sub BeginFetch(e As Object, o As DoWorkEventArgs)
            ' The Summary is read on the worker thread, and the result reaches OnTableCleared on
            ' the form's thread.
            InvokeOnControl(Me, New EventHandler(AddressOf OnTableCleared), New Object() {GetHelperResult(DirectCast(_currentRecord, TimestampRecord).Summary)})
        End Sub

        Private Sub OnFetchCompleted(e As Object, o As RunWorkerCompletedEventArgs)
            SetControlVisible(GetMyProgress1(Me), False)
        End Sub

        Private Sub CheckAndNotify(e As Object, o As EventArgs)
            ' The done message is shown only when the export reports success; a cancelled or
            ' failed export shows nothing.
            Dim exported As Boolean = ExportHelper.ExportGridWithDialog(GetDataGridView1(Me), DirectCast(ResolveResource(26216), String), DirectCast(ResolveResource(3540), String))
            If Not exported Then
                Return
            End If
            Dim doneMessage As New DraggableForm(DirectCast(ResolveResource(26228), String), DirectCast(ResolveResource(3332), String))
            ShowFormDialog(doneMessage)
        End Sub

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
    End Class
End Namespace
