Imports App.Dialogs
Imports App.Dialogs3
Imports System.ComponentModel

Namespace App.Forms7
    Partial Friend Class MainForm
        Inherits Form

        Private _itemList As Object
        Private _contextKey As Object
        Private _contextValue As Object

        ''' <summary>
        ''' Unticks every list item. An exception is swallowed, so items already unticked stay
        ''' unticked.
        ''' </summary>
        Private Sub ClearSelection2(ByVal e As Object, ByVal o As LinkLabelLinkClickedEventArgs)
            Try
                For i As Integer = 0 To GetListItemCount(GetListItems(GetListView1(Me))) - 1
                    SetItemChecked(GetListItemAt(GetListItems(GetListView1(Me)), i), False)
                Next
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Flips each item's tick. A failure partway leaves the earlier items flipped.
        ''' </summary>
        Private Sub InvertSelection(ByVal e As Object, ByVal o As LinkLabelLinkClickedEventArgs)
            Try
                For i As Integer = 0 To GetListItemCount(GetListItems(GetListView1(Me))) - 1
                    SetItemChecked(GetListItemAt(GetListItems(GetListView1(Me)), i), Not IsItemChecked(GetListItemAt(GetListItems(GetListView1(Me)), i)))
                Next
            Catch ex As Exception
            End Try
        End Sub

        Private Sub RunImportWorkflow(ByVal e As Object, ByVal o As EventArgs)
            Dim prompt As PromptForm
            Dim doneMessage As DraggableForm
            Dim itemIndex As Integer
            Dim noneMessage As DraggableForm
            Dim flag As Boolean
            Dim hasChecked As Boolean = False
            Dim index As Integer
            Try
                ' This scan stops at the first ticked item; it only decides which branch runs.
                For index = 0 To GetListItemCount(GetListItems(GetListView1(Me))) - 1
                    flag = IsItemChecked(GetListItemAt(GetListItems(GetListView1(Me)), index))
                    If flag Then
                        hasChecked = True
                        Exit For
                    End If
                Next

                flag = hasChecked
                If flag Then
                    prompt = New PromptForm(LookupOrderValue(66356), LookupOrderValue(16034))
                    flag = ShowDialogResult(prompt) = System.Windows.Forms.DialogResult.OK
                    If flag Then
                        SendLongValue(GetMyProgress1(Me), 0L)
                        SendTextSecond(GetMyProgress1(Me), LookupOrderValue(66386))
                        RunJobCleanup(GetMyProgress1(Me))
                        SetControlVisible(GetMyProgress1(Me), True)

                        ' The tick is re-read on every pass, so each row's state counts at the
                        ' moment it is reached.
                        For itemIndex = 0 To GetListItemCount(GetListItems(GetListView1(Me))) - 1
                            ' Handles queued window messages between rows so the form keeps
                            ' repainting during a long import.
                            ProcessPendingEvents()
                            flag = IsItemChecked(GetListItemAt(GetListItems(GetListView1(Me)), itemIndex))
                            If flag Then
                                Dim subText As String = ""
                                ' Sub-item 1 is the second column; it is passed on with the two
                                ' context fields.
                                subText = GetSubItemText(GetSubItemAt(GetSubItems(GetListItemAt(GetListItems(GetListView1(Me)), itemIndex)), 1))
                                MatchValues(subText, _contextKey, _contextValue)
                            End If
                        Next

                        SetControlVisible(GetMyProgress1(Me), False)
                        ' The worker starts only when it is idle. A busy worker is left alone, but
                        ' the completion message below still shows.
                        SetWorkerReportsProgress(CallSessionState(Me), True)
                        SetWorkerSupportsCancel(CallSessionState(Me), True)
                        flag = Not IsWorkerBusy(CallSessionState(Me))
                        If flag Then
                            SendLongValue(GetMyProgress1(Me), 0L)
                            SendTextSecond(GetMyProgress1(Me), LookupOrderValue(26188))
                            RunJobCleanup(GetMyProgress1(Me))
                            SetControlVisible(GetMyProgress1(Me), True)
                            ' Resets the list to a one-element array whose single entry is
                            ' Nothing.
                            _itemList = New String(0) {}
                            StartWorker(CallSessionState(Me))
                        End If

                        doneMessage = New DraggableForm(LookupOrderValue(66426), LookupOrderValue(3332))
                        ShowDialogResult(doneMessage)
                    End If
                Else
                    noneMessage = New DraggableForm(LookupOrderValue(35248), LookupOrderValue(3332))
                    ShowDialogResult(noneMessage)
                End If
            Catch ex As Exception
                ' Any failure hides the progress bar and shows no message.
                SetControlVisible(GetMyProgress1(Me), False)
            End Try
        End Sub

        Private Sub RefreshButtonStates(ByVal e As Object, ByVal o As EventArgs)
            Dim flag As Boolean
            flag = TrimText(GetTextBoxText(GetTextBox1(Me))) <> ""
            If flag Then
                ' Runs only when the trimmed first text box is not empty. A click while the worker
                ' is busy is dropped without notice.
                SetWorkerReportsProgress(ReadCounter(Me), True)
                SetWorkerSupportsCancel(ReadCounter(Me), True)
                flag = Not IsWorkerBusy(ReadCounter(Me))
                If flag Then
                    SendLongValue(GetMyProgress1(Me), 0L)
                    SendTextSecond(GetMyProgress1(Me), LookupOrderValue(47868))
                    RunJobCleanup(GetMyProgress1(Me))
                    SetControlVisible(GetMyProgress1(Me), True)
                    StartWorker(ReadCounter(Me))
                End If
            End If
        End Sub

        Private Sub StartWorker(ByVal e As Object, ByVal o As DoWorkEventArgs)
            ' The text box is read when the worker runs, not when it was started. FetchItems'
            ' result is handed to OnRowsAdded through InvokeOnControl.
            InvokeOnControl(Me, New EventHandler(AddressOf OnRowsAdded), New Object() {FetchItems(GetTextBoxText(GetTextBox1(Me)))})
        End Sub

        Private Sub OnWorkerCompleted(ByVal e As Object, ByVal o As RunWorkerCompletedEventArgs)
            ' Hides the progress bar whether the work succeeded, failed or was cancelled.
            SetControlVisible(GetMyProgress1(Me), False)
        End Sub

        Private Sub ApplyViewState(ByVal e As Object, ByVal o As EventArgs)
            Dim flag As Boolean
            ' Same guard as RefreshButtonStates, but for the second text box and its own worker.
            flag = TrimText(GetTextBoxText(GetTextBox2(Me))) <> ""
            If flag Then
                SetWorkerReportsProgress(ReadTotal(Me), True)
                SetWorkerSupportsCancel(ReadTotal(Me), True)
                flag = Not IsWorkerBusy(ReadTotal(Me))
                If flag Then
                    SendLongValue(GetMyProgress1(Me), 0L)
                    SendTextSecond(GetMyProgress1(Me), LookupOrderValue(47868))
                    RunJobCleanup(GetMyProgress1(Me))
                    SetControlVisible(GetMyProgress1(Me), True)
                    StartWorker(ReadTotal(Me))
                End If
            End If
        End Sub

        Private Sub StartSecondaryWorker(ByVal e As Object, ByVal o As DoWorkEventArgs)
            ' Same pattern as StartWorker, using the second text box, FindEntry and OnRowsRemoved.
            InvokeOnControl(Me, New EventHandler(AddressOf OnRowsRemoved), New Object() {FindEntry(GetTextBoxText(GetTextBox2(Me)))})
        End Sub

        Private Sub OnSecondaryWorkerCompleted(ByVal e As Object, ByVal o As RunWorkerCompletedEventArgs)
            SetControlVisible(GetMyProgress1(Me), False)
        End Sub

        Private Sub LoadTextValue(ByVal e As Object, ByVal o As EventArgs)
            Dim text As String
            Dim rowIndex As Long = -1L
            Dim hasText As Boolean
            ' Runs outside the Try, so a failure here is not caught by the handler below.
            rowIndex = GetCellRowIndex(GetCurrentCell(GetDataGridView2(Me)))
            Try
                ' Reads column 1 of the current row. A failed read becomes "" and nothing is
                ' copied.
                text = ObjectToText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView2(Me)), CInt(rowIndex))), 1)))
            Catch ex As Exception
                text = ""
            End Try
            hasText = text <> ""
            If hasText Then
                CopyToClipboard(text)
            End If
        End Sub

        Private Sub OpenEditor(ByVal e As Object, ByVal o As EventArgs)
            Dim message As DraggableForm
            Dim exported As Boolean
            Dim fileName As String = LookupOrderValue(3540)
            ' The success message appears only when the export reports success.
            exported = DataExport2.ExportHelper.ExportGridWithDialog(GetDataGridView1(Me), LookupOrderValue(26216), fileName)
            If exported Then
                message = New DraggableForm(LookupOrderValue(26228), LookupOrderValue(3332))
                ShowDialogResult(message)
            End If
        End Sub

        Private Sub HandleCellRightClick(ByVal e As Object, ByVal o As DataGridViewCellMouseEventArgs)
            Try
                ' Uses And, not AndAlso, so all three tests always run. Header cells report -1, so
                ' only a right-click on a real cell moves the selection.
                Dim isRightClick As Boolean = GetMouseButton(o) = System.Windows.Forms.MouseButtons.Right And GetCellMouseRow(o) > -1 And GetCellMouseColumn(o) > -1
                If isRightClick Then
                    ' Clearing first leaves exactly one selected row: the clicked one.
                    ClearGridSelection(GetDataGridView1(Me))
                    SetRowSelected(GetCurrentRow(GetDataGridView1(Me)), False)
                    SetRowSelected(GetRowAt(GetGridRows(GetDataGridView1(Me)), GetCellMouseRow(o)), True)
                    ' The current cell moves to the clicked cell, so handlers that read the
                    ' current cell act on the row under the pointer.
                    SetCurrentCell(GetDataGridView1(Me), GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), GetCellMouseRow(o))), GetCellMouseColumn(o)))
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub HandleCellMouseUp(ByVal e As Object, ByVal o As DataGridViewCellMouseEventArgs)
            Dim text As String
            Try
                ' Right-click on a real cell only moves the selection in the second grid and
                ' starts nothing.
                Dim flag As Boolean = GetMouseButton(o) = System.Windows.Forms.MouseButtons.Right And GetCellMouseRow(o) > -1 And GetCellMouseColumn(o) > -1
                If flag Then
                    ClearGridSelection(GetDataGridView2(Me))
                    SetRowSelected(GetCurrentRow(GetDataGridView2(Me)), False)
                    SetRowSelected(GetRowAt(GetGridRows(GetDataGridView2(Me)), GetCellMouseRow(o)), True)
                    SetCurrentCell(GetDataGridView2(Me), GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView2(Me)), GetCellMouseRow(o))), GetCellMouseColumn(o)))
                Else
                    ' A left click needs a row of -1 or more but ignores the column, so clicking
                    ' the row header also loads that row.
                    flag = GetMouseButton(o) = System.Windows.Forms.MouseButtons.Left And GetCellMouseRow(o) > -1
                    If flag Then
                        ' Column 1 of the clicked row goes into the first text box and then starts
                        ' the same lookup as RefreshButtonStates.
                        text = ObjectToText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView2(Me)), GetCellMouseRow(o))), 1)))
                        SetTextBoxText(GetTextBox1(Me), text)
                        SetWorkerReportsProgress(ReadCounter(Me), True)
                        SetWorkerSupportsCancel(ReadCounter(Me), True)
                        flag = Not IsWorkerBusy(ReadCounter(Me))
                        If flag Then
                            SendLongValue(GetMyProgress1(Me), 0L)
                            SendTextSecond(GetMyProgress1(Me), LookupOrderValue(47868))
                            RunJobCleanup(GetMyProgress1(Me))
                            SetControlVisible(GetMyProgress1(Me), True)
                            StartWorker(ReadCounter(Me))
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub ReadAndApplyValue(ByVal e As Object, ByVal o As EventArgs)
            Dim text As String
            Dim rowIndex As Long = -1L
            Dim hasText As Boolean
            rowIndex = GetCellRowIndex(GetCurrentCell(GetDataGridView1(Me)))
            Try
                ' Reads column 0 of the first grid's current row. An empty value leaves the
                ' clipboard unchanged.
                text = ObjectToText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 0)))
            Catch ex As Exception
                text = ""
            End Try
            hasText = text <> ""
            If hasText Then
                CopyToClipboard(text)
            End If
        End Sub

        Private Sub ConfirmAndProcess(ByVal e As Object, ByVal o As EventArgs)
            Dim text As String
            Dim rowIndex As Long = -1L
            Dim prompt As PromptForm
            Dim doneMessage As DraggableForm
            Dim otherMessage As DraggableForm
            Dim confirmed As Boolean
            Dim flag As Boolean
            rowIndex = GetCellRowIndex(GetCurrentCell(GetDataGridView2(Me)))
            Try
                text = ObjectToText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView2(Me)), CInt(rowIndex))), 1)))
            Catch ex As Exception
                text = ""
            End Try
            ' An empty cell leaves without asking the user.
            confirmed = text <> ""
            If Not confirmed Then
                Exit Sub
            End If
            prompt = New PromptForm(LookupOrderValue(66448), LookupOrderValue(16034))
            confirmed = ShowDialogResult(prompt) = System.Windows.Forms.DialogResult.OK
            If confirmed Then
                ' When IsEmptyValue is true, the worker starts if idle and the done message shows
                ' either way. Otherwise only the other message shows.
                flag = IsEmptyValue(text)
                If flag Then
                    SetWorkerReportsProgress(CallSessionState(Me), True)
                    SetWorkerSupportsCancel(CallSessionState(Me), True)
                    flag = Not IsWorkerBusy(CallSessionState(Me))
                    If flag Then
                        SendLongValue(GetMyProgress1(Me), 0L)
                        SendTextSecond(GetMyProgress1(Me), LookupOrderValue(26188))
                        RunJobCleanup(GetMyProgress1(Me))
                        SetControlVisible(GetMyProgress1(Me), True)
                        _itemList = New String(0) {}
                        StartWorker(CallSessionState(Me))
                    End If
                    doneMessage = New DraggableForm(LookupOrderValue(66474), LookupOrderValue(3332))
                    ShowDialogResult(doneMessage)
                Else
                    otherMessage = New DraggableForm(LookupOrderValue(66492), LookupOrderValue(3332))
                    ShowDialogResult(otherMessage)
                End If
            End If
        End Sub

        Private Sub ProcessPendingItems(ByVal e As Object, ByVal o As EventArgs)
            Dim text As String
            Dim rowIndex As Long = -1L
            Dim prompt As PromptForm
            Dim doneMessage As DraggableForm
            Dim otherMessage As DraggableForm
            Dim confirmed As Boolean
            Dim flag As Boolean
            rowIndex = GetCellRowIndex(GetCurrentCell(GetDataGridView1(Me)))
            Try
                text = ObjectToText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 0)))
            Catch ex As Exception
                text = ""
            End Try
            ' An empty key in column 0 ends the handler before the prompt.
            confirmed = text <> ""
            If Not confirmed Then
                Exit Sub
            End If
            prompt = New PromptForm(LookupOrderValue(66510), LookupOrderValue(16034))
            confirmed = ShowDialogResult(prompt) = System.Windows.Forms.DialogResult.OK
            If confirmed Then
                ' HasContent only picks which message appears; no worker is started here.
                flag = HasContent(text)
                If flag Then
                    doneMessage = New DraggableForm(LookupOrderValue(66474), LookupOrderValue(3332))
                    ShowDialogResult(doneMessage)
                Else
                    otherMessage = New DraggableForm(LookupOrderValue(66492), LookupOrderValue(3332))
                    ShowDialogResult(otherMessage)
                End If
            End If
        End Sub

    End Class
End Namespace
