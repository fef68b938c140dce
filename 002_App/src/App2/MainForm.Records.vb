' Handles the main form's record actions: saving, loading, exporting and importing calibration
' records, copying a grid row into the record fields, loading a file into the grid by browse
' dialog or drag-and-drop, and exporting the grid. Save, load, export and import each check their
' input, then turn on progress reporting and cancellation for the shared background worker from
' GetRecordSource, and start it only if it is not already busy. Every message box is a
' DraggableForm built from two GetText strings, shown modally and disposed straight away. Browse
' and drop share one path: IsAccessAllowed is given the grid and the file, Label4 shows the grid's
' row count, and ValidateInputs checks the column headers.
Imports App.Database
Imports App.Dialogs
Imports App.Dialogs3
Imports Calibration
Imports DataEntryForms
Imports DataExport2

Namespace App2
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' Runs three gates in order, each of which ends the handler with its own message: an empty
        ''' label, a label that IsMatchingValue pairs with the title, and a record that IsValidInput
        ''' rejects. Only a record that passes all three reaches the worker. The completion message
        ''' appears even when the worker was busy and was not started.
        ''' </summary>
        Private Sub OnSaveClicked(ByVal sender As Object, ByVal e As EventArgs)
            Dim record As Calibrator
            Dim matchMsg, doneMsg, invalidMsg, emptyMsg As DraggableForm
            Dim hasText, ok As Boolean

            record = New Calibrator
            record = BuildRecordSnapshot()
            ' The label is trimmed before it is compared with the empty string, so a label of only
            ' spaces counts as empty.
            hasText = Not (CompareStrings(TrimValue(record.Label), "", False) = 0)
            If Not hasText Then
                emptyMsg = New DraggableForm(CStr(GetText(23724)), CStr(GetText(3332)))
                ShowModalDialog(emptyMsg)
                emptyMsg.Dispose()
                Exit Sub
            End If
            ok = IsMatchingValue(record.Label, record.Title)
            If ok Then
                matchMsg = New DraggableForm(CStr(GetText(47896)), CStr(GetText(3332)))
                ShowModalDialog(matchMsg)
                matchMsg.Dispose()
                Exit Sub
            End If
            ok = IsValidInput(record)
            If Not ok Then
                invalidMsg = New DraggableForm(CStr(GetText(34854)), CStr(GetText(3332)))
                ShowModalDialog(invalidMsg)
                invalidMsg.Dispose()
                Exit Sub
            End If
            ' The label is kept in _lastText before the worker starts.
            _lastText = record.Label
            ' Both worker flags are set on every run, before the busy check. The check means a
            ' click during a running job never tries a second start.
            SetWorkerReportsProgress(GetRecordSource(Me), True)
            SetWorkerSupportsCancellation(GetRecordSource(Me), True)
            ok = Not GetWorkerIsBusy(GetRecordSource(Me))
            If ok Then
                StartWorkerAsync(GetRecordSource(Me))
            End If
            doneMsg = New DraggableForm(CStr(GetText(34840)), CStr(GetText(3332)))
            ShowModalDialog(doneMsg)
            doneMsg.Dispose()
        End Sub

        ''' <summary>
        ''' The first gate is the reverse of save's: the record must pass IsMatchingValue, the user
        ''' must confirm, and IsSameValue must then hold. The first and the last failure show the
        ''' same message. Cancelling the prompt exits without a message.
        ''' </summary>
        Private Sub OnLoadClicked(ByVal sender As Object, ByVal e As EventArgs)
            Dim record As Calibrator
            Dim prompt As PromptForm
            Dim doneMsg, missingMsg, deniedMsg As DraggableForm
            Dim confirmed, ok As Boolean

            record = New Calibrator
            record = BuildRecordSnapshot()
            confirmed = IsMatchingValue(record.Label, record.Title)
            If Not confirmed Then
                deniedMsg = New DraggableForm(CStr(GetText(25614)), CStr(GetText(3332)))
                ShowModalDialog(deniedMsg)
                deniedMsg.Dispose()
                Exit Sub
            End If
            ' The prompt text is joined from four pieces: a leading text, the label, a linking
            ' text, then the title.
            prompt = New PromptForm(CStr(JoinFourParts(GetText(47922), record.Label, GetText(4334), record.Title)), CStr(GetText(16034)))
            confirmed = ShowModalDialog(prompt) = DialogResult.OK
            prompt.Dispose()
            If Not confirmed Then
                Exit Sub
            End If
            ok = IsSameValue(record.Label, record.Title)
            If Not ok Then
                missingMsg = New DraggableForm(CStr(GetText(25614)), CStr(GetText(3332)))
                ShowModalDialog(missingMsg)
                missingMsg.Dispose()
                Exit Sub
            End If
            _lastText = record.Label
            SetWorkerReportsProgress(GetRecordSource(Me), True)
            SetWorkerSupportsCancellation(GetRecordSource(Me), True)
            ok = Not GetWorkerIsBusy(GetRecordSource(Me))
            If ok Then
                StartWorkerAsync(GetRecordSource(Me))
            End If
            doneMsg = New DraggableForm(CStr(GetText(25600)), CStr(GetText(3332)))
            ShowModalDialog(doneMsg)
            doneMsg.Dispose()
        End Sub

        ''' <summary>
        ''' Copies the current row into a new Calibrator, column by column: 0 Offset, 1 Label, 2
        ''' Title, 3 Scale, 4 Ratio, 5 Weight. Each column has its own Try, so one bad cell falls
        ''' back to 0 or "" without losing the others. For example, a row whose column 3 holds text
        ''' that is not a number still fills Offset, Label, Title, Ratio and Weight, with Scale set
        ''' to 0. The outer Try silently absorbs any other failure.
        ''' </summary>
        Private Sub OnGridMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            Try
                Dim rowIndex As Long = GetCellRowIndex(GetCurrentCell(GetRecordGrid(Me)))
                ' A negative row index means there is no data row, so nothing is applied.
                If Not (rowIndex < 0) Then
                    Dim record As New Calibrator
                    Try
                        record.Offset = ToLongValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetRecordGrid(Me)), CInt(rowIndex))), 0)))
                    Catch ex As Exception
                        record.Offset = 0
                    End Try
                    Try
                        record.Label = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetRecordGrid(Me)), CInt(rowIndex))), 1)))
                    Catch ex As Exception
                        record.Label = ""
                    End Try
                    Try
                        record.Title = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetRecordGrid(Me)), CInt(rowIndex))), 2)))
                    Catch ex As Exception
                        record.Title = ""
                    End Try
                    Try
                        record.Scale = ParseObjectNumber(ConvertValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetRecordGrid(Me)), CInt(rowIndex))), 3))))
                    Catch ex As Exception
                        record.Scale = 0
                    End Try
                    Try
                        record.Ratio = ParseObjectNumber(ConvertValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetRecordGrid(Me)), CInt(rowIndex))), 4))))
                    Catch ex As Exception
                        record.Ratio = 0
                    End Try
                    Try
                        record.Weight = ParseObjectNumber(ConvertValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetRecordGrid(Me)), CInt(rowIndex))), 5))))
                    Catch ex As Exception
                        record.Weight = 0
                    End Try
                    ' The record is applied only after all six columns have been read.
                    ApplyRecordSnapshot(record)
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Acts only on the first selected list item. The text of its first subitem goes into the
        ''' prompt and is checked by IsFlagSet. If nothing is selected, or the prompt is cancelled,
        ''' the handler exits without a message.
        ''' </summary>
        Private Sub OnExportClicked(ByVal sender As Object, ByVal e As EventArgs)
            Dim prompt As PromptForm
            Dim itemText As String
            Dim doneMsg, deniedMsg As DraggableForm
            Dim ok, allowed As Boolean

            ok = Not (GetSelectedItemCount(GetSelectedItems(GetRecordList(Me))) = 0)
            If Not ok Then
                Exit Sub
            End If
            itemText = CStr(GetSubItemText(GetSubItemAt(GetSubItems(GetSelectedItemAt(GetSelectedItems(GetRecordList(Me)), 0)), 0)))
            prompt = New PromptForm(CStr(JoinThreeParts(GetText(47936), itemText, GetText(47950))), CStr(GetText(16034)))
            ok = ShowModalDialog(prompt) = DialogResult.OK
            prompt.Dispose()
            If Not ok Then
                Exit Sub
            End If
            allowed = IsFlagSet(itemText)
            If Not allowed Then
                deniedMsg = New DraggableForm(CStr(GetText(47972)), CStr(GetText(3332)))
                ShowModalDialog(deniedMsg)
                deniedMsg.Dispose()
                Exit Sub
            End If
            SetWorkerReportsProgress(GetRecordSource(Me), True)
            SetWorkerSupportsCancellation(GetRecordSource(Me), True)
            allowed = Not GetWorkerIsBusy(GetRecordSource(Me))
            If allowed Then
                StartWorkerAsync(GetRecordSource(Me))
            End If
            doneMsg = New DraggableForm(CStr(GetText(47958)), CStr(GetText(3332)))
            ShowModalDialog(doneMsg)
            doneMsg.Dispose()
        End Sub

        ''' <summary>
        ''' Starts from the shared AppState.CurrentCalibration rather than from the form fields, and
        ''' reuses that one record for each row, setting its Title from each string. Rows that are
        ''' Nothing are skipped. A row that IsMatchingValue pairs with the label goes to
        ''' IsReadyState; any other row goes to IsValidInput. The loop does not use either return
        ''' value.
        ''' </summary>
        Private Sub OnImportRecords(ByVal sender As Object, ByVal e As EventArgs)
            Dim entryDialog As EntryForm
            Dim rows() As String
            Dim record As Calibrator
            Dim doneMsg As DraggableForm
            Dim ok, matched As Boolean
            Dim i As Integer
            Dim ex As Exception
            Dim errorMsg As DraggableForm

            entryDialog = New EntryForm
            ok = ShowModalDialog(entryDialog) = DialogResult.OK
            entryDialog.Dispose()
            If Not ok Then
                Exit Sub
            End If
            ' The progress bar is reset to 0, labelled, refreshed and shown. ProcessPendingEvents
            ' then lets the form repaint before the long loop begins.
            PushLongToSink(GetProgressBar1(Me), 0)
            PushLabelToSink(GetProgressBar1(Me), GetText(47986))
            RefreshItem(GetProgressBar1(Me))
            SetControlVisible(GetProgressBar1(Me), True)
            ProcessPendingEvents()
            record = New Calibrator
            record = CType(Application2.AppState.CurrentCalibration, Calibrator)
            ' rows begins with one element. The loop walks whatever length it has after
            ' DatabaseHelper.ReadStringRows.
            ReDim rows(0)
            DatabaseHelper.ReadStringRows(rows)
            Try
                For i = 0 To rows.Length - 1
                    ' Pumping events on each row keeps the window responsive while a long list is
                    ' processed.
                    ProcessPendingEvents()
                    record.Title = rows(i)
                    ok = Not (record.Title Is Nothing)
                    If ok Then
                        matched = IsMatchingValue(record.Label, record.Title)
                        If matched Then
                            IsReadyState(record)
                        Else
                            IsValidInput(record)
                        End If
                    End If
                Next
                ' The loop sets only Title, so _lastText receives the label the shared record
                ' already held.
                _lastText = record.Label
                SetWorkerReportsProgress(GetRecordSource(Me), True)
                SetWorkerSupportsCancellation(GetRecordSource(Me), True)
                matched = Not GetWorkerIsBusy(GetRecordSource(Me))
                If matched Then
                    StartWorkerAsync(GetRecordSource(Me))
                End If
                SetControlVisible(GetProgressBar1(Me), False)
                doneMsg = New DraggableForm(CStr(GetText(48022)), CStr(GetText(3332)))
                FocusControl(Me)
                ShowModalDialog(doneMsg)
                doneMsg.Dispose()
            Catch ex
                SetControlVisible(GetProgressBar1(Me), False)
                errorMsg = New DraggableForm(CStr(GetText(48042)), CStr(GetText(3332)))
                FocusControl(Me)
                ShowModalDialog(errorMsg)
                errorMsg.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' The file filter comes from GetText. FilterIndex 2 picks the second entry, because
        ''' OpenFileDialog counts filters from 1. RestoreDirectory puts the working directory back
        ''' after the dialog closes. The dialog is disposed on every path.
        ''' </summary>
        Private Sub OnBrowseClicked(ByVal sender As Object, ByVal e As EventArgs)
            Dim fileDialog As OpenFileDialog
            Dim pendingMsg As DraggableForm
            Dim selected, allowed As Boolean

            fileDialog = New OpenFileDialog
            SetFileFilter(fileDialog, GetText(26552))
            SetFilterIndex(fileDialog, 2)
            SetRestoreDirectory(fileDialog, True)
            selected = ShowFileDialog(fileDialog) = DialogResult.OK
            If Not selected Then
                fileDialog.Dispose()
                Exit Sub
            End If
            ' The file name is read before Dispose, because the dialog is not used after that
            ' point.
            allowed = IsAccessAllowed(GetRecordGrid(Me), GetFileName(fileDialog))
            fileDialog.Dispose()
            If Not allowed Then
                Exit Sub
            End If
            ' Label4 shows the grid's row count as soon as the access check passes, whatever the
            ' header check then decides.
            SetLabelText(GetLabel4(Me), IntToString(GetGridRowCount(GetRecordGrid(Me))))
            ' The pending message appears when ValidateInputs returns False, that is when any of
            ' the six headers differs or reading them failed. When all six match, ResetForm runs.
            allowed = Not ValidateInputs()
            If allowed Then
                pendingMsg = New DraggableForm(CStr(GetText(26634)), CStr(GetText(3332)))
                ShowModalDialog(pendingMsg)
                pendingMsg.Dispose()
            Else
                ResetForm(Me)
            End If
        End Sub

        ''' <summary>
        ''' Returns True only when columns 0 to 5 carry six specific header texts in that order.
        ''' Each check runs only if the one before it passed, so the first mismatch decides the
        ''' result.
        ''' </summary>
        Private Function ValidateInputs() As Boolean
            Dim col1Ok, col2Ok, col3Ok, col4Ok, col5Ok As Boolean
            Dim result As Boolean = False
            Try
                Dim col0Ok As Boolean = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetRecordGrid(Me)), 0)), GetText(10892), False) = 0
                If col0Ok Then
                    col1Ok = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetRecordGrid(Me)), 1)), GetText(47764), False) = 0
                    If col1Ok Then
                        col2Ok = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetRecordGrid(Me)), 2)), GetText(10864), False) = 0
                        If col2Ok Then
                            col3Ok = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetRecordGrid(Me)), 3)), GetText(47790), False) = 0
                            If col3Ok Then
                                col4Ok = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetRecordGrid(Me)), 4)), GetText(47778), False) = 0
                                If col4Ok Then
                                    col5Ok = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetRecordGrid(Me)), 5)), GetText(47824), False) = 0
                                    If col5Ok Then
                                        result = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any exception while the headers are read, for example from a column that cannot
                ' be fetched, gives False, the same result as a mismatch.
                result = False
            End Try
            Return result
        End Function

        ''' <summary>
        ''' The completion message appears only when ExportGridWithDialog returns True. Otherwise
        ''' the handler ends without a message.
        ''' </summary>
        Private Sub OnPrintClicked(ByVal sender As Object, ByVal e As EventArgs)
            Dim doneMsg As DraggableForm
            Dim exported As Boolean

            exported = ExportHelper.ExportGridWithDialog(GetRecordGrid(Me), CStr(GetText(26216)), CStr(GetText(3540)))
            If Not exported Then
                Exit Sub
            End If
            doneMsg = New DraggableForm(CStr(GetText(26228)), CStr(GetText(3332)))
            ShowModalDialog(doneMsg)
            doneMsg.Dispose()
        End Sub

        ''' <summary>
        ''' A drag is accepted, as a move, only when the data offers the file-drop format. Any other
        ''' data shows the no-drop cursor.
        ''' </summary>
        Private Sub HandleFileDragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
            Dim hasFiles As Boolean

            hasFiles = HasDragData(GetDragData(e), DataFormats.FileDrop)
            If hasFiles Then
                SetDragEffect(e, DragDropEffects.Move)
            Else
                SetDragEffect(e, DragDropEffects.None)
            End If
        End Sub

        ''' <summary>
        ''' Only a drop of exactly one file goes on. It then follows the same access check, row
        ''' count and header check as OnBrowseClicked.
        ''' </summary>
        Private Sub HandleFileDrop(ByVal sender As Object, ByVal e As DragEventArgs)
            Dim files() As String
            Dim pendingMsg As DraggableForm
            Dim ok As Boolean

            files = CType(GetDroppedData(GetDragData(e), DataFormats.FileDrop, False), String())
            ' A drop of two or more files ends the handler without a message.
            ok = files.Length > 1
            If ok Then
                Exit Sub
            End If
            ok = IsAccessAllowed(GetRecordGrid(Me), files(0))
            If Not ok Then
                Exit Sub
            End If
            SetLabelText(GetLabel4(Me), IntToString(GetGridRowCount(GetRecordGrid(Me))))
            ok = Not ValidateInputs()
            If ok Then
                pendingMsg = New DraggableForm(CStr(GetText(26634)), CStr(GetText(3332)))
                ShowModalDialog(pendingMsg)
                pendingMsg.Dispose()
            Else
                ResetForm(Me)
            End If
        End Sub
    End Class
End Namespace
