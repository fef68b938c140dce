' Connects the list, grid, search box and buttons to several BackgroundWorker components, so that
' loads and lookups run off the UI thread while a loading indicator on LoadingHost shows progress.
' Handlers set _currentKey or read CaptionBox, then start a worker only if it is idle. Completion
' handlers refill ItemList from _cachedValue or turn the indicator off. DoWork handlers call back
' to the UI thread through Invoke. Save, apply and edit handlers take a DefaultValues snapshot
' from ComputeTotals and run it through ordered checks that each stop with a modal message; if
' every check passes, they start a reload and show a completion message.
Imports System.ComponentModel
Imports App.Defaults
Imports App.Dialogs
Imports App.Dialogs3

Namespace Views2
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Key shared between the UI handlers and RunBackgroundQuery, which reads it on a worker
        ''' thread. It must be assigned before the worker is started.
        ''' </summary>
        Private _currentKey As Object

        ''' <summary>
        ''' The label counts grid rows after binding, not table rows. If the grid allows users to
        ''' add rows, the blank new-row line is counted too.
        ''' </summary>
        Private Sub HandleTableLoaded(table As DataTable, e As EventArgs)
            RecordGrid.DataSource = table
            CountLabel.Text = CStr(RecordGrid.Rows.Count)
        End Sub

        ''' <summary>
        ''' Rebuilds ItemList from _cachedValue and then starts SummaryWorker, so finishing this
        ''' worker chains into the summary load. If SummaryWorker is busy, the chained start is
        ''' dropped and not retried.
        ''' </summary>
        Private Sub FillListViewFromRows(sender As Object, e As RunWorkerCompletedEventArgs)
            ItemList.Items.Clear()
            If _hasPendingRows Then
                ' The loop runs from 0 to UBound inclusive, so an empty array (UBound -1) adds
                ' nothing. Each element must be a String or Nothing, or the DirectCast throws. The
                ' Long index is narrowed with CInt for the array access.
                For index As Long = 0 To UBound(_cachedValue)
                    Dim item As New ListViewItem(DirectCast(DirectCast(_cachedValue, Object())(CInt(index)), String))
                    ItemList.Items.Add(item)
                Next
            End If
            SummaryWorker.WorkerReportsProgress = True
            SummaryWorker.WorkerSupportsCancellation = True
            ' RunWorkerAsync throws InvalidOperationException on a running worker, so a request
            ' made while the worker is busy is ignored rather than queued.
            If Not SummaryWorker.IsBusy Then
                SummaryWorker.RunWorkerAsync()
            End If
        End Sub

        Private Sub HandleEnterKeyPress(sender As Object, e As KeyPressEventArgs)
            ' Only Enter (character 13) gets past this line; other keys are left for the control
            ' to handle.
            If e.KeyChar <> ChrW(13) Then Return
            ' An empty search box shows the loading indicator and reloads the row source; any
            ' other text starts DetailWorker instead.
            If SearchBox.Text = "" Then
                AddDocumentItem(LoadingHost, LoadingIndicator)
                RowSourceWorker.WorkerReportsProgress = True
                RowSourceWorker.WorkerSupportsCancellation = True
                If Not RowSourceWorker.IsBusy Then
                    RowSourceWorker.RunWorkerAsync()
                End If
            Else
                DetailWorker.WorkerReportsProgress = True
                DetailWorker.WorkerSupportsCancellation = True
                If Not DetailWorker.IsBusy Then
                    DetailWorker.RunWorkerAsync()
                End If
            End If
            ' Marks Enter as consumed so the control does no further processing of it.
            e.Handled = True
        End Sub

        ''' <summary>
        ''' Same rebuild as FillListViewFromRows but with no chained worker. With no pending rows,
        ''' the list is left cleared and empty.
        ''' </summary>
        Private Sub AppendListViewItems(sender As Object, e As RunWorkerCompletedEventArgs)
            ItemList.Items.Clear()
            If Not _hasPendingRows Then Return
            For index As Long = 0 To UBound(_cachedValue)
                Dim item As New ListViewItem(DirectCast(DirectCast(_cachedValue, Object())(CInt(index)), String))
                ItemList.Items.Add(item)
            Next
        End Sub

        ''' <summary>
        ''' Clicking with nothing selected does nothing. Otherwise the text of the first column of
        ''' the first selected item becomes the key for the summary load.
        ''' </summary>
        Private Sub HandleMouseClick(sender As Object, e As MouseEventArgs)
            If ItemList.SelectedItems.Count = 0 Then Return
            _currentKey = ItemList.SelectedItems(0).SubItems(0).Text
            SummaryWorker.WorkerReportsProgress = True
            SummaryWorker.WorkerSupportsCancellation = True
            If Not SummaryWorker.IsBusy Then
                ' The indicator is reset to 0, given its text and prepared before it is switched
                ' on, and only when the worker is idle, so a load already in progress keeps its
                ' indicator. ClearBusyState or ShowIdleStatus switches it off again.
                SetLoadingValue(LoadingHost, 0L)
                SetLoadingText(LoadingHost, GetString(47868))
                ReleaseDocumentItem(LoadingHost)
                SetLoadingState(LoadingHost, True)
                SummaryWorker.RunWorkerAsync()
            End If
        End Sub

        ''' <summary>
        ''' CStr(Nothing) gives "", so a key that is unset or only whitespace skips the query.
        ''' ValidateInputValue runs on the worker thread while building the argument array.
        ''' OnTableChanged then runs on the UI thread, and Invoke blocks the worker until it
        ''' returns.
        ''' </summary>
        Private Sub RunBackgroundQuery(sender As Object, e As DoWorkEventArgs)
            If Trim(CStr(_currentKey)) <> "" Then
                Me.Invoke(New EventHandler(AddressOf OnTableChanged), New Object() {ValidateInputValue(_currentKey), EventArgs.Empty})
            End If
        End Sub

        ''' <summary>
        ''' Turns the indicator off however DoWork ended, including after an exception or
        ''' cancellation, because e is not inspected.
        ''' </summary>
        Private Sub ClearBusyState(sender As Object, e As RunWorkerCompletedEventArgs)
            SetLoadingState(LoadingHost, False)
        End Sub

        ''' <summary>
        ''' An empty caption stops here before any worker or indicator change.
        ''' </summary>
        Private Sub HandleRefreshClick(sender As Object, e As EventArgs)
            If CaptionBox.Text = "" Then Return
            FooterWorker.WorkerReportsProgress = True
            FooterWorker.WorkerSupportsCancellation = True
            If Not FooterWorker.IsBusy Then
                SetLoadingValue(LoadingHost, 0L)
                SetLoadingText(LoadingHost, GetString(47868))
                ReleaseDocumentItem(LoadingHost)
                SetLoadingState(LoadingHost, True)
                FooterWorker.RunWorkerAsync()
            End If
        End Sub

        ''' <summary>
        ''' NormalizeValue runs on the worker thread. Its result is handed through Invoke to
        ''' OnTableRowChanged, which runs on the UI thread.
        ''' </summary>
        Private Sub StartAsyncLoad(sender As Object, e As DoWorkEventArgs)
            Me.Invoke(New EventHandler(AddressOf OnTableRowChanged), New Object() {NormalizeValue(CaptionBox.Text), EventArgs.Empty})
        End Sub

        Private Sub ShowIdleStatus(sender As Object, e As RunWorkerCompletedEventArgs)
            SetLoadingState(LoadingHost, False)
        End Sub

        ''' <summary>
        ''' CDbl throws InvalidCastException when ScaleBox holds non-numeric or empty text, so the
        ''' capture fails instead of returning a partial state.
        ''' </summary>
        Private Function CaptureViewState() As DefaultValues
            Dim state As New DefaultValues()
            state.Caption = CaptionBox.Text
            state.Description = DescriptionCombo.Text
            state.Scale = CDbl(ScaleBox.Text)
            state.Offset = _bytesScanned
            Return state
        End Function

        ''' <summary>
        ''' Reverses CaptureViewState field by field. Scale returns to text through CStr, so 2.5
        ''' shows as "2.5" under the current culture's formatting.
        ''' </summary>
        Private Sub RestoreViewState(state As DefaultValues)
            CaptionBox.Text = state.Caption
            DescriptionCombo.Text = state.Description
            ScaleBox.Text = CStr(state.Scale)
            _bytesScanned = state.Offset
        End Sub

        Private Sub SaveRecord(sender As Object, e As EventArgs)
            Dim record As New DefaultValues()
            ' DirectCast throws if ComputeTotals returns anything other than a DefaultValues.
            record = DirectCast(ComputeTotals(Me), DefaultValues)
            ' The offset is checked before the whole record. Both failures show the same pair of
            ' messages, so the user cannot tell them apart.
            If Not IsValidLong(record.Offset) Then
                Dim offsetDialog As New DraggableForm(GetString(27688), GetString(3332))
                offsetDialog.ShowDialog()
                offsetDialog.Dispose()
                Return
            End If
            If Not IsValidValue(record) Then
                Dim valueDialog As New DraggableForm(GetString(27688), GetString(3332))
                valueDialog.ShowDialog()
                valueDialog.Dispose()
                Return
            End If
            _currentKey = record.Caption
            SummaryWorker.WorkerReportsProgress = True
            SummaryWorker.WorkerSupportsCancellation = True
            If Not SummaryWorker.IsBusy Then
                SummaryWorker.RunWorkerAsync()
            End If
            ' ShowDialog is modal and comes straight after RunWorkerAsync, so this message appears
            ' while the summary load may still be running, not after it finishes.
            Dim doneDialog As New DraggableForm(GetString(27674), GetString(3332))
            doneDialog.ShowDialog()
            doneDialog.Dispose()
        End Sub

        Private Sub ApplySelectedRecord(sender As Object, e As EventArgs)
            Dim record As New DefaultValues()
            record = DirectCast(ComputeTotals(Me), DefaultValues)
            ' The checks run in order (blank caption, caption/description match, then
            ' IsEmptyValue), and the first failing check decides which message appears.
            If Trim(record.Caption) = "" Then
                Dim emptyDialog As New DraggableForm(GetString(23724), GetString(3332))
                emptyDialog.ShowDialog()
                emptyDialog.Dispose()
                Return
            End If
            If MatchesValue(record.Caption, record.Description) Then
                Dim matchDialog As New DraggableForm(GetString(47896), GetString(3332))
                matchDialog.ShowDialog()
                matchDialog.Dispose()
                Return
            End If
            If Not IsEmptyValue(record) Then
                Dim existsDialog As New DraggableForm(GetString(34854), GetString(3332))
                existsDialog.ShowDialog()
                existsDialog.Dispose()
                Return
            End If
            _currentKey = record.Caption
            RowSourceWorker.WorkerReportsProgress = True
            RowSourceWorker.WorkerSupportsCancellation = True
            If Not RowSourceWorker.IsBusy Then
                RowSourceWorker.RunWorkerAsync()
            End If
            Dim doneDialog As New DraggableForm(GetString(34840), GetString(3332))
            doneDialog.ShowDialog()
            doneDialog.Dispose()
        End Sub

        Private Sub ShowEditDialog(sender As Object, e As EventArgs)
            Dim record As New DefaultValues()
            record = DirectCast(ComputeTotals(Me), DefaultValues)
            ' The match check runs before the confirmation prompt; the range check runs only after
            ' the user confirms.
            If Not MatchesValue(record.Caption, record.Description) Then
                Dim matchDialog As New DraggableForm(GetString(25614), GetString(3332))
                matchDialog.ShowDialog()
                matchDialog.Dispose()
                Return
            End If
            ' Returning from inside Using still disposes the prompt when the user cancels.
            Using prompt As New PromptForm(GetString(47922) & record.Caption & GetString(4334) & record.Description, GetString(16034))
                If prompt.ShowDialog() <> DialogResult.OK Then Return
            End Using
            If Not IsInRange(record.Caption, record.Description) Then
                Dim rangeDialog As New DraggableForm(GetString(25614), GetString(3332))
                rangeDialog.ShowDialog()
                rangeDialog.Dispose()
                Return
            End If
            _currentKey = record.Caption
            RowSourceWorker.WorkerReportsProgress = True
            RowSourceWorker.WorkerSupportsCancellation = True
            If Not RowSourceWorker.IsBusy Then
                RowSourceWorker.RunWorkerAsync()
            End If
            Dim doneDialog As New DraggableForm(GetString(25600), GetString(3332))
            doneDialog.ShowDialog()
            doneDialog.Dispose()
        End Sub

        ''' <summary>
        ''' Each cell is read in its own Try, so one bad cell gets its default without losing the
        ''' others. For example, DBNull in column 3 makes CDbl throw, and Scale becomes 0.0 while
        ''' Offset, Caption and Description are kept. The columns are read by fixed position, 0 to
        ''' 3.
        ''' </summary>
        Private Sub ReadSelectedRow(sender As Object, e As MouseEventArgs)
            Try
                ' CurrentCell is Nothing when the grid has no current cell; the outer Catch then
                ' ignores the click.
                Dim rowIndex As Long = RecordGrid.CurrentCell.RowIndex
                If Not (rowIndex < 0) Then
                    Dim record As New DefaultValues()
                    Try
                        record.Offset = CLng(RecordGrid.Rows(CInt(rowIndex)).Cells(0).Value)
                    Catch ex As Exception
                        record.Offset = 0L
                    End Try
                    Try
                        record.Caption = CStr(RecordGrid.Rows(CInt(rowIndex)).Cells(1).Value)
                    Catch ex As Exception
                        record.Caption = ""
                    End Try
                    Try
                        record.Description = CStr(RecordGrid.Rows(CInt(rowIndex)).Cells(2).Value)
                    Catch ex As Exception
                        record.Description = ""
                    End Try
                    Try
                        record.Scale = CDbl(RecordGrid.Rows(CInt(rowIndex)).Cells(3).Value)
                    Catch ex As Exception
                        record.Scale = 0.0R
                    End Try
                    ApplyReportParams(Me, record)
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Unlike the other handlers that start RowSourceWorker, this one does not update
        ''' _currentKey.
        ''' </summary>
        Private Sub ConfirmSelection(sender As Object, e As EventArgs)
            If ItemList.SelectedItems.Count = 0 Then Return
            Dim selectedText As String = ItemList.SelectedItems(0).SubItems(0).Text
            Using prompt As New PromptForm(GetString(47936) & selectedText & GetString(47950), GetString(16034))
                If prompt.ShowDialog() <> DialogResult.OK Then Return
            End Using
            If Not IsNullOrBlank(selectedText) Then
                Dim errorDialog As New DraggableForm(GetString(47972), GetString(3332))
                errorDialog.ShowDialog()
                errorDialog.Dispose()
                Return
            End If
            RowSourceWorker.WorkerReportsProgress = True
            RowSourceWorker.WorkerSupportsCancellation = True
            If Not RowSourceWorker.IsBusy Then
                RowSourceWorker.RunWorkerAsync()
            End If
            Dim doneDialog As New DraggableForm(GetString(47958), GetString(3332))
            doneDialog.ShowDialog()
            doneDialog.Dispose()
        End Sub
    End Class
End Namespace
