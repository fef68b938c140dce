Imports System.ComponentModel
Imports Controls
Imports App.Dialogs
Imports App.Dialogs3

Namespace App.Forms3
    Partial Class MainForm
        Inherits Form

        Private Sub HandleLoad(e As DataTable, o As EventArgs)
            SetGridDataSource(GetDataGridView1(Me), e)
            ' The count is taken after binding, so it reflects the new table.
            SetLabelText(GetLabel4(Me), IntToText(GetGridRowCount(GetDataGridView1(Me))))
        End Sub

        Private Sub OnFetchListCompleted(e As Object, o As RunWorkerCompletedEventArgs)
            ' The list is cleared before refilling so entries are not duplicated; when _hasMore is
            ' False it is left empty.
            ClearListItems(GetListItems(GetListView1(Me)))
            Dim hasMore As Boolean = _hasMore
            If hasMore Then
                ' The bound is inclusive, so for three stored entries the upper bound is 2 and the
                ' loop covers indices 0 to 2.
                For i As Long = 0 To GetArrayUpperBound(_lastState, 1)
                    Dim item As New ListViewItem(DirectCast(DirectCast(_lastState, Object())(CInt(i)), String))
                    AddListViewItem(GetListItems(GetListView1(Me)), item)
                Next
            End If
            SetWorkerReportsProgress(GetActiveRecordSet(Me), True)
            SetWorkerSupportsCancellation(GetActiveRecordSet(Me), True)
            Dim canStart As Boolean = Not IsWorkerBusy(GetActiveRecordSet(Me))
            If Not canStart Then
                Return
            End If
            ' Filling the list chains straight into the record-set job, which is skipped if that
            ' job is still running.
            StartWorkerAsync(GetActiveRecordSet(Me))
        End Sub

        Private Sub OnKeyPressed(e As Object, o As KeyPressEventArgs)
            ' Only Enter (character 13) triggers a job; every other key passes through untouched.
            Dim isEnter As Boolean = GetPressedKeyChar(o) = ChrW(13)
            If Not isEnter Then
                Return
            End If
            ' An empty TextBox2 runs the form-state job, and any text runs the pending-record job
            ' instead.
            Dim isEmpty As Boolean = CompareTextValues(GetTextBoxText(GetTextBox2(Me)), "", False) = 0
            If isEmpty Then
                ApplyStatusValue(GetProgressBar(Me), GetPanel5(Me))
                SetWorkerReportsProgress(GetFormState(Me), True)
                SetWorkerSupportsCancellation(GetFormState(Me), True)
                Dim canStart As Boolean = Not IsWorkerBusy(GetFormState(Me))
                If canStart Then
                    StartWorkerAsync(GetFormState(Me))
                End If
            Else
                SetWorkerReportsProgress(GetPendingRecordSet(Me), True)
                SetWorkerSupportsCancellation(GetPendingRecordSet(Me), True)
                Dim canStart As Boolean = Not IsWorkerBusy(GetPendingRecordSet(Me))
                If canStart Then
                    StartWorkerAsync(GetPendingRecordSet(Me))
                End If
            End If
            ' Enter is marked handled in both branches, including when the job was busy and
            ' nothing started.
            SetKeyHandled(o, True)
        End Sub

        Private Sub OnPopulateCompleted(e As Object, o As RunWorkerCompletedEventArgs)
            ' This is the same refill as after the list fetch, but no job is started afterwards.
            ClearListItems(GetListItems(GetListView1(Me)))
            Dim hasMore As Boolean = _hasMore
            If Not hasMore Then
                Return
            End If
            For i As Long = 0 To GetArrayUpperBound(_lastState, 1)
                Dim item As New ListViewItem(DirectCast(DirectCast(_lastState, Object())(CInt(i)), String))
                AddListViewItem(GetListItems(GetListView1(Me)), item)
            Next
        End Sub

        Private Sub OnMouseClick(e As Object, o As MouseEventArgs)
            Dim hasSelection As Boolean = Not (GetSelectedItemCount(GetSelectedListItems(GetListView1(Me))) = 0)
            If Not hasSelection Then
                Return
            End If
            ' The key is the text of the first column of the first selected item; a click with no
            ' selection is ignored.
            _currentValue = GetSubItemText(GetSubItemAt(GetListItemSubItems(GetSelectedListItem(GetSelectedListItems(GetListView1(Me)), 0)), 0))
            SetWorkerReportsProgress(GetActiveRecordSet(Me), True)
            SetWorkerSupportsCancellation(GetActiveRecordSet(Me), True)
            Dim canStart As Boolean = Not IsWorkerBusy(GetActiveRecordSet(Me))
            If canStart Then
                ' The progress display is reset to 0 and shown before the start, and the
                ' completion handlers hide it again.
                SetReportedValue(GetProgressBar(Me), 0L)
                ReportErrorText(GetProgressBar(Me), GetResourceObject(47868))
                ApplyStatusReset(GetProgressBar(Me))
                SetVisible(GetProgressBar(Me), True)
                StartWorkerAsync(GetActiveRecordSet(Me))
            End If
        End Sub

        Private Sub OnPopulateStart(e As Object, o As DoWorkEventArgs)
            Dim args(0) As Object
            ' The job reads _currentValue when it runs, so every caller assigns it before starting
            ' the job.
            args(0) = ConvertObjectValue(_currentValue)
            InvokeOnControl(Me, New EventHandler(AddressOf OnTableRowChanged), args)
        End Sub

        Private Sub OnWorkFinished(e As Object, o As RunWorkerCompletedEventArgs)
            SetVisible(GetProgressBar(Me), False)
        End Sub

        Private Sub OnFormShown(e As Object, o As EventArgs)
            ' Nothing is loaded when the form is shown with TextBox1 empty.
            Dim hasText As Boolean = Not (CompareTextValues(GetTextBoxText(GetTextBox1(Me)), "", False) = 0)
            If Not hasText Then
                Return
            End If
            SetWorkerReportsProgress(GetCachedDataView(Me), True)
            SetWorkerSupportsCancellation(GetCachedDataView(Me), True)
            Dim canStart As Boolean = Not IsWorkerBusy(GetCachedDataView(Me))
            If canStart Then
                SetReportedValue(GetProgressBar(Me), 0L)
                ReportErrorText(GetProgressBar(Me), GetResourceObject(47868))
                ApplyStatusReset(GetProgressBar(Me))
                SetVisible(GetProgressBar(Me), True)
                StartWorkerAsync(GetCachedDataView(Me))
            End If
        End Sub

        Private Sub OnRecordFetchStart(e As Object, o As DoWorkEventArgs)
            Dim args(0) As Object
            ' The key is taken from TextBox1 when the job runs, not when it is started.
            args(0) = NormalizeObjectValue(GetTextBoxText(GetTextBox1(Me)))
            InvokeOnControl(Me, New EventHandler(AddressOf OnTableRowDeleted), args)
        End Sub

        Private Sub OnRecordFetchCompleted(e As Object, o As RunWorkerCompletedEventArgs)
            SetVisible(GetProgressBar(Me), False)
        End Sub

        Private Function ReadRecord() As InitState
            Dim record As New InitState()
            record.Label = GetTextBoxText(GetTextBox1(Me))
            record.Title = GetComboBoxText(GetComboBox1(Me))
            record.Scale = ParseNumericText(GetTextBoxText(GetTextBox3(Me)))
            record.Ratio = ParseNumericText(GetTextBoxText(GetTextBox4(Me)))
            record.Speed = ParseNumericText(GetTextBoxText(GetTextBox5(Me)))
            record.Angle = ParseNumericText(GetTextBoxText(GetTextBox6(Me)))
            record.Delay = ParseNumericText(GetTextBoxText(GetTextBox7(Me)))
            record.Weight = ParseNumericText(GetTextBoxText(GetTextBox8(Me)))
            ' Count has no edit field; it is carried in _elapsedTicks, which only WriteRecord
            ' sets, so a record read before any WriteRecord keeps the field's default.
            record.Count = _elapsedTicks
            Return record
        End Function

        Private Sub WriteRecord(e As InitState)
            SetTextBoxText(GetTextBox1(Me), e.Label)
            SetComboBoxText(GetComboBox1(Me), e.Title)
            SetTextBoxText(GetTextBox3(Me), DoubleToText(e.Scale))
            SetTextBoxText(GetTextBox4(Me), DoubleToText(e.Ratio))
            SetTextBoxText(GetTextBox5(Me), DoubleToText(e.Speed))
            SetTextBoxText(GetTextBox6(Me), DoubleToText(e.Angle))
            SetTextBoxText(GetTextBox7(Me), DoubleToText(e.Delay))
            SetTextBoxText(GetTextBox8(Me), DoubleToText(e.Weight))
            ' This keeps the loaded record's Count so that a later ReadRecord returns it
            ' unchanged.
            _elapsedTicks = e.Count
        End Sub

        Private Sub OnSaveClicked(e As Object, o As EventArgs)
            Dim record As New InitState()
            record = DirectCast(GetRowsSnapshot(Me), InitState)
            ' Count is checked before the rest of the record, and both failures show the same
            ' message.
            Dim countValid As Boolean = IsLongValueValid(record.Count)
            If Not countValid Then
                Dim countDialog As New DraggableForm(DirectCast(GetResourceObject(27688), String), DirectCast(GetResourceObject(3332), String))
                ShowFormDialog(countDialog)
                Return
            End If
            Dim recordValid As Boolean = IsObjectValueValid(record)
            If Not recordValid Then
                Dim recordDialog As New DraggableForm(DirectCast(GetResourceObject(27688), String), DirectCast(GetResourceObject(3332), String))
                ShowFormDialog(recordDialog)
                Return
            End If
            ' This is set before the start because the job reads _currentValue.
            _currentValue = record.Label
            SetWorkerReportsProgress(GetActiveRecordSet(Me), True)
            SetWorkerSupportsCancellation(GetActiveRecordSet(Me), True)
            Dim canStart As Boolean = Not IsWorkerBusy(GetActiveRecordSet(Me))
            If canStart Then
                StartWorkerAsync(GetActiveRecordSet(Me))
            End If
            ' The confirmation appears even when the job was busy and no new start was made.
            Dim doneDialog As New DraggableForm(DirectCast(GetResourceObject(27674), String), DirectCast(GetResourceObject(3332), String))
            ShowFormDialog(doneDialog)
        End Sub

        Private Sub OnValidate(e As Object, o As EventArgs)
            Dim record As New InitState()
            record = DirectCast(GetRowsSnapshot(Me), InitState)
            ' The label is trimmed first, so a label of only spaces counts as empty.
            Dim hasLabel As Boolean = Not (CompareTextValues(TrimText(record.Label), "", False) = 0)
            If Not hasLabel Then
                Dim emptyDialog As New DraggableForm(DirectCast(GetResourceObject(23724), String), DirectCast(GetResourceObject(3332), String))
                ShowFormDialog(emptyDialog)
                Return
            End If
            ' A record whose Label compares equal to its Title is rejected here.
            Dim result As Boolean = CompareObjectValues(record.Label, record.Title)
            If result Then
                Dim sameDialog As New DraggableForm(DirectCast(GetResourceObject(47896), String), DirectCast(GetResourceObject(3332), String))
                ShowFormDialog(sameDialog)
                Return
            End If
            ' The record must pass IsValueEmpty before it is queued; a False result stops with a
            ' message.
            result = IsValueEmpty(record)
            If Not result Then
                Dim failDialog As New DraggableForm(DirectCast(GetResourceObject(34854), String), DirectCast(GetResourceObject(3332), String))
                ShowFormDialog(failDialog)
                Return
            End If
            _currentValue = record.Label
            SetWorkerReportsProgress(GetFormState(Me), True)
            SetWorkerSupportsCancellation(GetFormState(Me), True)
            result = Not IsWorkerBusy(GetFormState(Me))
            If result Then
                StartWorkerAsync(GetFormState(Me))
            End If
            Dim doneDialog As New DraggableForm(DirectCast(GetResourceObject(34840), String), DirectCast(GetResourceObject(3332), String))
            ShowFormDialog(doneDialog)
        End Sub

        Private Sub OnEditRecord(e As Object, o As EventArgs)
            Dim record As New InitState()
            record = DirectCast(GetRowsSnapshot(Me), InitState)
            ' The edit path needs Label and Title to compare equal, which is the reverse of the
            ' rule in OnValidate.
            Dim confirmed As Boolean = CompareObjectValues(record.Label, record.Title)
            If Not confirmed Then
                Dim mismatchDialog As New DraggableForm(DirectCast(GetResourceObject(25614), String), DirectCast(GetResourceObject(3332), String))
                ShowFormDialog(mismatchDialog)
                Return
            End If
            ' The prompt shows Label and Title joined with two resource texts, and anything but OK
            ' cancels without a message.
            Dim prompt As New PromptForm(DirectCast(JoinFourStrings(GetResourceObject(47922), record.Label, GetResourceObject(4334), record.Title), String), DirectCast(GetResourceObject(16034), String))
            confirmed = ShowFormDialog(prompt) = DialogResult.OK
            If Not confirmed Then
                Return
            End If
            ' A second equality check with a different helper runs after confirmation, and both
            ' checks must pass before the job starts.
            Dim canProceed As Boolean = AreValuesEqual(record.Label, record.Title)
            If Not canProceed Then
                Dim failDialog As New DraggableForm(DirectCast(GetResourceObject(25614), String), DirectCast(GetResourceObject(3332), String))
                ShowFormDialog(failDialog)
                Return
            End If
            _currentValue = record.Label
            SetWorkerReportsProgress(GetFormState(Me), True)
            SetWorkerSupportsCancellation(GetFormState(Me), True)
            canProceed = Not IsWorkerBusy(GetFormState(Me))
            If canProceed Then
                StartWorkerAsync(GetFormState(Me))
            End If
            Dim doneDialog As New DraggableForm(DirectCast(GetResourceObject(25600), String), DirectCast(GetResourceObject(3332), String))
            ShowFormDialog(doneDialog)
        End Sub

        Private Sub OnRowDoubleClick(e As Object, o As MouseEventArgs)
            Try
                ' Any failure while locating the current cell or row is swallowed by the outer
                ' Try, so a double-click that cannot be read does nothing.
                Dim rowIndex As Long = GetCellRowIndex(GetCurrentGridCell(GetDataGridView1(Me)))
                ' A negative row index means there is no data row to read, so nothing is
                ' forwarded.
                If Not (rowIndex < 0L) Then
                    Dim record As New InitState()
                    ' Each cell is read in its own Try so that one unreadable cell only resets
                    ' that field to 0 or "" while the other fields still load.
                    Try
                        ' Grid columns 0 to 8 map to Count, Label, Title, Scale, Ratio, Speed,
                        ' Angle, Delay and Weight, so any change to the column order has to be
                        ' made here as well.
                        record.Count = ToLongValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 0)))
                    Catch ex As Exception
                        record.Count = 0L
                    End Try
                    Try
                        record.Label = ObjectToText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 1)))
                    Catch ex As Exception
                        record.Label = ""
                    End Try
                    Try
                        record.Title = ObjectToText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 2)))
                    Catch ex As Exception
                        record.Title = ""
                    End Try
                    Try
                        record.Scale = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 3)))
                    Catch ex As Exception
                        record.Scale = 0.0
                    End Try
                    Try
                        record.Ratio = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 4)))
                    Catch ex As Exception
                        record.Ratio = 0.0
                    End Try
                    Try
                        record.Speed = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 5)))
                    Catch ex As Exception
                        record.Speed = 0.0
                    End Try
                    Try
                        record.Angle = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 6)))
                    Catch ex As Exception
                        record.Angle = 0.0
                    End Try
                    Try
                        record.Delay = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 7)))
                    Catch ex As Exception
                        record.Delay = 0.0
                    End Try
                    Try
                        record.Weight = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 8)))
                    Catch ex As Exception
                        record.Weight = 0.0
                    End Try
                    ForwardAction(Me, record)
                End If
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace
