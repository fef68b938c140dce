' Drives a form that fills a list from a background load, rebinds a data grid for the selected
' list entry, and runs two batch loops: one over the grid rows and one over a numeric range of
' codes. InitializeView sets the date pickers and subscribes to the shared event hub, whose
' notifications reload the form data and items. LoadCatalog and OnMouseDown each start a
' background worker and show the progress panel, and the completion handlers hide it again. Shared
' fields carry state between these steps: the loaded items, the selected key, a dirty flag that
' gates SaveRecord, and a cancel flag that both batch loops poll.
Imports System.Data.SqlClient
Imports Microsoft.CSharp
Imports System.Reflection
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel
Imports App.Dialogs
Imports Records3
Imports Timing

Namespace App.Ui5
Partial Class MainForm
    Inherits Form

    ''' <summary>
    ''' An Object array whose elements serve as both the row text and the lookup key in
    ''' PopulateItemsCompleted. LoadCatalog resets it to a one-element String array before starting
    ''' its worker.
    ''' </summary>
    Private _items As Object
    ''' <summary>
    ''' When False, PopulateItemsCompleted leaves the list untouched and only hides the progress
    ''' panel.
    ''' </summary>
    Private _itemsLoaded As Boolean
    ''' <summary>
    ''' Text of the first column of the list item selected on mouse-down, read later by the grid
    ''' worker as its third argument.
    ''' </summary>
    Private _selectedKey As Object
    ''' <summary>
    ''' Cleared whenever a worker is started and set by OnBrowseClick when AreValuesEqual returns
    ''' True. SaveRecord runs its batch only while this is True.
    ''' </summary>
    Private _isDirty As Boolean
    ''' <summary>
    ''' Read after ProcessPendingEvents in every pass of both batch loops, and a True value ends the
    ''' loop at once.
    ''' </summary>
    Private _cancelRequested As Boolean

    Private Sub InitializeView(sender As Object, e As EventArgs)
        ProcessProgressItem(GetMyProgress1(Me), GetPanel3(Me))
        ' Formatting the date from picker 2 with a pattern and parsing it back gives a normalised
        ' base date, so each suffix appended below attaches to text of the same shape.
        Dim baseDate As DateTime = ParseDateText(FormatByPattern(GetPickerValue(GetDateTimePicker2(Me)), LookupResource(25520)))
        SetPickerValue(GetDateTimePicker1(Me), ParseDateText(ConcatStrings(DateToText(baseDate), LookupResource(26470))))
        SetPickerValue(GetDateTimePicker2(Me), ParseDateText(ConcatStrings(DateToText(baseDate), LookupResource(26108))))
        SetPickerValue(GetDateTimePicker3(Me), ParseDateText(ConcatStrings(DateToText(baseDate), LookupResource(26130))))
        ' Subscribes RefreshList to the hub before the first reload, so hub progress notifications
        ' trigger later reloads. OnStatusChanged is subscribed the same way just before
        ' ReloadFormItems.
        AttachPrimaryHandler(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf RefreshList))
        ReloadFormData(Me)
        AttachSecondaryHandler(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf OnStatusChanged))
        ReloadFormItems(Me)
    End Sub

    ''' <summary>
    ''' Ignores the progress value, so any notification causes a full ReloadFormData.
    ''' </summary>
    Private Sub RefreshList(value As Integer)
        ReloadFormData(Me)
    End Sub

    Private Sub ResetState()
    End Sub

    Private Sub ClearPending()
    End Sub

    Private Sub OnStatusChanged(text As String)
        ReloadFormItems(Me)
    End Sub

    ''' <summary>
    ''' Rebuilds the list with one row per element of _items, from index 0 to the upper bound. The
    ''' second column holds the number that ReadLongLookup returns for that element, using pickers 2
    ''' and 3 as its date arguments. The progress panel is hidden whether or not the list was
    ''' rebuilt.
    ''' </summary>
    Private Sub PopulateItemsCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        If _itemsLoaded Then
            ClearListViewItems(GetListViewItems(GetListView1(Me)))
            Dim item As ListViewItem
            For index As Long = 0 To GetArrayUpperBound(_items, 1)
                item = New ListViewItem(CStr(DirectCast(_items, Object())(CInt(index))))
                AddSubItemText(GetSubItems(item), LongToText(ReadLongLookup(DirectCast(_items, Object())(CInt(index)), GetDateTimePicker2(Me), GetDateTimePicker3(Me))))
                AddListViewItem(GetListViewItems(GetListView1(Me)), item)
            Next
        End If
        SetControlVisible(GetMyProgress1(Me), False)
    End Sub

    Private Sub OnDataTableChanged(table As DataTable, e As EventArgs)
        ' Subtracting zero leaves the count unchanged, so the label shows exactly the grid's row
        ' count after rebinding.
        SetGridDataSource(GetDataGridView1(Me), table)
        SetLabelText(GetLabel4(Me), IntToText(GetGridRowCount(GetDataGridView1(Me)) - 0))
    End Sub

    Private Sub OnMouseDown(sender As Object, e As MouseEventArgs)
        ' Does nothing without a selection. With a selection, the key is overwritten even when the
        ' worker is busy and the click starts no new run.
        If GetSelectedItemCount(GetSelectedItems(GetListView1(Me))) <> 0 Then
            _selectedKey = GetSubItemText(GetSubItem(GetSubItems(GetSelectedItem(GetSelectedItems(GetListView1(Me)), 0)), 0))
            SetWorkerReportsProgress(GetBackgroundWorker1(Me), True)
            SetWorkerSupportsCancellation(GetBackgroundWorker1(Me), True)
            ' A busy worker is never restarted, so clicks during a run only change _selectedKey.
            If Not IsWorkerBusy(GetBackgroundWorker1(Me)) Then
                SetProgressAmount(GetMyProgress1(Me), 0L)
                SetProgressDetail(GetMyProgress1(Me), LookupResource(26188))
                InvokeOperationAction(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                StartWorker(GetBackgroundWorker1(Me))
                _isDirty = False
            End If
        End If
    End Sub

    Private Sub StartWorker(sender As Object, e As DoWorkEventArgs)
        ' The helper call inside the argument array is evaluated first, on the worker's thread,
        ' with the picker range and key. Only its result is handed to InvokeOnUiThread as the
        ' single argument for OnDataTableRebound.
        InvokeOnUiThread(Me, New EventHandler(AddressOf OnDataTableRebound), New Object() {InvokeHelperWithThree(GetDateTimePicker2(Me), GetDateTimePicker3(Me), _selectedKey)})
    End Sub

    Private Sub OnWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        SetControlVisible(GetMyProgress1(Me), False)
    End Sub

    Private Sub LoadCatalog(sender As Object, e As EventArgs)
        SetWorkerReportsProgress(GetBackgroundWorker2(Me), True)
        SetWorkerSupportsCancellation(GetBackgroundWorker2(Me), True)
        If Not IsWorkerBusy(GetBackgroundWorker2(Me)) Then
            ' A fresh one-element array replaces the previous items before the worker starts, so
            ' the completion handler sees no leftover data.
            _items = New String(0) {}
            SetProgressAmount(GetMyProgress1(Me), 0L)
            SetProgressDetail(GetMyProgress1(Me), LookupResource(26188))
            InvokeOperationAction(GetMyProgress1(Me))
            SetControlVisible(GetMyProgress1(Me), True)
            StartWorker(GetBackgroundWorker2(Me))
            _isDirty = False
        End If
    End Sub

    Private Sub ClearSelection(sender As Object, e As EventArgs)
        InvokeOperationAction(GetMyProgress1(Me))
    End Sub

    Private Sub OnBrowseClick(sender As Object, e As EventArgs)
        Dim openDialog As New OpenFileDialog
        SetFileDialogFilter(openDialog, LookupResource(26552))
        ' OpenFileDialog counts filter indexes from 1, so this preselects the second entry of the
        ' resource filter string.
        SetFileDialogFilterIndex(openDialog, 2)
        SetRestoreDirectory(openDialog, True)
        If ShowCommonDialog(openDialog) = DialogResult.OK Then
            If AreValuesEqual(GetDataGridView1(Me), GetFileDialogFileName(openDialog)) Then
                _isDirty = True
            End If
            ' The row-count label is refreshed after any OK, even when AreValuesEqual returns
            ' False and the dirty flag stays unchanged.
            SetLabelText(GetLabel4(Me), IntToText(GetGridRowCount(GetDataGridView1(Me)) - 0))
        End If
        DisposeObject(openDialog)
    End Sub

    ''' <summary>
    ''' When the form is dirty and IsValidState passes, sends each grid row through the
    ''' five-argument SaveRecord overload. Each row then becomes a StatusRecord that goes to
    ''' ValidateRecord only when TryProcessRecord returns False. An invalid state or a clean form
    ''' shows a message dialog instead.
    ''' </summary>
    Private Sub SaveRecord(sender As Object, e As EventArgs)
        If _isDirty Then
            If Not IsValidState(Me) Then
                Dim invalidDialog As New DraggableForm(CStr(LookupResource(26634)), CStr(LookupResource(3332)))
                ShowFormDialog(invalidDialog)
                DisposeObject(invalidDialog)
                Exit Sub
            End If
            Dim tracker As New TimestampTracker
            SetProgressAmount(GetMyProgress1(Me), 1L)
            SetProgressStatus(GetMyProgress1(Me), LookupResource(70096))
            InvokeOperationAction(GetMyProgress1(Me))
            SetControlVisible(GetMyProgress1(Me), True)
            ' Normalises picker 1 the same way InitializeView does before the rows are walked.
            Dim startDate As DateTime = ParseDateText(FormatByPattern(GetPickerValue(GetDateTimePicker1(Me)), LookupResource(25520)))
            SetPickerValue(GetDateTimePicker1(Me), ParseDateText(ConcatStrings(DateToText(startDate), LookupResource(26470))))
            Dim rowCount As Long = GetGridRowCount(GetDataGridView1(Me))
            ' With zero rows the loop body never runs, and the completion dialog is still shown.
            For rowIndex As Long = 0 To rowCount - 1
                ProcessPendingEvents()
                ' Cancelling hides the progress panel and returns without the completion dialog,
                ' leaving the earlier rows already saved.
                If _cancelRequested Then
                    SetControlVisible(GetMyProgress1(Me), False)
                    Exit Sub
                End If
                Dim ownerText As String = ""
                Dim titleText As String = ""
                Dim descriptionText As String = ""
                Dim recordDate As DateTime
                ' Each cell is read in its own Try, so a bad cell falls back without losing the
                ' rest of the row. Column 0 falls back to the current time, and columns 1 to 3
                ' fall back to empty text.
                Try
                    recordDate = ConvertToDate(GetCellValue(GetRowCell(GetRowCells(GetGridRow(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 0)))
                Catch ex As Exception
                    recordDate = ParseDateText(FormatByPattern(GetCurrentTime(), LookupResource(16046)))
                End Try
                Try
                    ownerText = CStr(ConvertToString(GetCellValue(GetRowCell(GetRowCells(GetGridRow(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 3))))
                Catch ex As Exception
                    ownerText = ""
                End Try
                Try
                    titleText = CStr(ConvertToString(GetCellValue(GetRowCell(GetRowCells(GetGridRow(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 1))))
                Catch ex As Exception
                    titleText = ""
                End Try
                Try
                    descriptionText = CStr(ConvertToString(GetCellValue(GetRowCell(GetRowCells(GetGridRow(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 2))))
                Catch ex As Exception
                    descriptionText = ""
                End Try
                SaveRecord(Me, ownerText, titleText, descriptionText, recordDate)
                Dim record As New StatusRecord
                record.Title = titleText
                record.Description = descriptionText
                record.Owner = ownerText
                record.Category = LookupResource(10506)
                If Not TryProcessRecord(record.Title, record.Description, record.Owner, record.Category) Then
                    ValidateRecord(record)
                End If
                ' Runs once per row, inside the loop.
                CollectGarbage()
            Next
            SetControlVisible(GetMyProgress1(Me), False)
            Dim doneDialog As New DraggableForm(CStr(LookupResource(26692)), CStr(LookupResource(3332)))
            ShowFormDialog(doneDialog)
            DisposeObject(doneDialog)
        Else
            Dim nothingDialog As New DraggableForm(CStr(LookupResource(26706)), CStr(LookupResource(3332)))
            ShowFormDialog(nothingDialog)
            DisposeObject(nothingDialog)
        End If
    End Sub

    ''' <summary>
    ''' Checks the input in order: carrier, first number, last number. Each empty value gets its own
    ''' dialog. When the trimmed numbers differ in length, the method returns silently with no
    ''' dialog.
    ''' </summary>
    Private Sub ExportRows(carrier As String, firstNumber As String, lastNumber As String, shipDate As DateTime)
        If CompareStrings(carrier, "", False) <> 0 Then
            If CompareStrings(TrimString(firstNumber), "", False) <> 0 Then
                If CompareStrings(TrimString(lastNumber), "", False) <> 0 Then
                    If GetStringLength(TrimString(firstNumber)) = GetStringLength(TrimString(lastNumber)) Then
                        SetProgressAmount(GetMyProgress1(Me), 1L)
                        SetProgressStatus(GetMyProgress1(Me), LookupResource(70096))
                        InvokeOperationAction(GetMyProgress1(Me))
                        SetControlVisible(GetMyProgress1(Me), True)
                        Dim tracker As New TimestampTracker
                        Dim firstText As String = CStr(TrimString(firstNumber))
                        Dim lastText As String = CStr(TrimString(lastNumber))
                        Dim prefix As String = ""
                        Dim prefixLength As Long = 0L
                        Dim position As Long
                        ' Finds the first character for which HasEntry is True. For example, with
                        ' "AB0012" and a first match at position 3, the prefix is "AB" and the
                        ' numeric part is "0012". If no character matches, the loop ends at length
                        ' + 1, so the whole text becomes the prefix and the numeric part is empty.
                        For position = 1 To GetLength(firstText)
                            If HasEntry(Me, GetSubstring(firstText, CInt(position), 1)) Then
                                Exit For
                            End If
                        Next
                        prefixLength = position - 1
                        If prefixLength > 0L Then
                            prefix = CStr(GetLeftPart(firstText, CInt(prefixLength)))
                        End If
                        Dim firstValue As Long = CLng(RoundValue(ParseValToDouble(GetRightPart(firstText, CInt(GetLength(firstText) - prefixLength)))))
                        ' The last number is cut at the same offset, which the equal-length check
                        ' lines up. Its leading characters are not compared with the prefix.
                        Dim lastValue As Long = CLng(RoundValue(ParseValToDouble(GetRightPart(lastText, CInt(GetLength(firstText) - prefixLength)))))
                        ' Spans of 100000 or more and reversed ranges are rejected with separate
                        ' dialogs before any work starts.
                        If lastValue - firstValue >= 100000L Then
                            Dim tooManyDialog As New DraggableForm(CStr(LookupResource(70440)), CStr(LookupResource(3332)))
                            ShowFormDialog(tooManyDialog)
                            DisposeObject(tooManyDialog)
                        ElseIf lastValue - firstValue < 0L Then
                            Dim reversedDialog As New DraggableForm(CStr(LookupResource(70150)), CStr(LookupResource(3332)))
                            ShowFormDialog(reversedDialog)
                            DisposeObject(reversedDialog)
                        Else
                            ' Both ends are inclusive. For example, 12 to 15 gives 4 passes, and
                            ' progress reports 0, 1, 2 and 3 out of 4.
                            For current As Long = firstValue To lastValue
                                ProcessPendingEvents()
                                If _cancelRequested Then
                                    Exit Sub
                                End If
                                SetWorkerSize(GetMyProgress1(Me), current - firstValue, lastValue - firstValue + 1L)
                                ' Rebuilds each code from the prefix and the current number,
                                ' passing GetRecordValue the prefix length and the original text
                                ' length.
                                Dim waybill As String = CStr(ConcatStrings(prefix, GetRecordValue(Me, LongToText(current), prefixLength, GetLength(firstText))))
                                ' A single tracker is reused for the whole range, and its three
                                ' fields are overwritten on every pass before it goes to one of
                                ' the two helpers.
                                tracker.FirstText = waybill
                                tracker.StartTime = shipDate
                                tracker.SecondText = carrier
                                SetProgressDetail(GetMyProgress1(Me), ConcatStrings(New String() {CStr(LookupResource(70180)), waybill, CStr(LookupResource(26670)), CStr(LongToText(current - firstValue)), CStr(LookupResource(26686)), CStr(LongToText(lastValue - firstValue + 1L))}))
                                If IsHelperValid(waybill) Then
                                    IsHelperReady(tracker)
                                Else
                                    IsHelperActive(tracker)
                                End If
                            Next
                        End If
                    End If
                Else
                    Dim missingLastDialog As New DraggableForm(CStr(LookupResource(70224)), CStr(LookupResource(3332)))
                    ShowFormDialog(missingLastDialog)
                    DisposeObject(missingLastDialog)
                End If
            Else
                Dim missingFirstDialog As New DraggableForm(CStr(LookupResource(70246)), CStr(LookupResource(3332)))
                ShowFormDialog(missingFirstDialog)
                DisposeObject(missingFirstDialog)
            End If
        Else
            Dim missingCarrierDialog As New DraggableForm(CStr(LookupResource(70268)), CStr(LookupResource(3332)))
            ShowFormDialog(missingCarrierDialog)
            DisposeObject(missingCarrierDialog)
        End If
    End Sub

    ''' <summary>
    ''' Reports only whether ConvertToDouble accepts the text. The converted value is discarded and
    ''' any exception becomes False.
    ''' </summary>
    Public Function TryExecute(text As String) As Boolean
        Try
            ConvertToDouble(text)
            TryExecute = True
        Catch ex As Exception
            TryExecute = False
        End Try
    End Function

    ''' <summary>
    ''' Left-pads the text with the leading characters of the padding resource until offset plus the
    ''' text length reaches totalLength. For example, totalLength 6, offset 2 and text "12" take 2
    ''' padding characters. Text that already fills the space is returned unchanged.
    ''' </summary>
    Private Function RepeatTo(text As String, offset As Long, totalLength As Long) As String
        Dim padding As String = CStr(LookupResource(70290))
        Dim missing As Long = totalLength - offset - GetLength(text)
        If missing > 0L Then
            Return CStr(ConcatStrings(GetLeftPart(padding, CInt(missing)), text))
        Else
            Return text
        End If
    End Function

End Class
End Namespace
