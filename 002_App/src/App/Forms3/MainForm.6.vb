Imports App.Database
Imports App.Dialogs
Imports App.Dialogs3
Imports Application2
Imports Controls
Imports DataExport2
Imports Prompts
Imports Startup2

Namespace App.Forms3
    Partial Friend Class MainForm
        Inherits Form

        Private Sub OnLoadClick(sender As Object, e As EventArgs)
            Dim hasSelection As Boolean = GetSelectedItemCount(GetSelectedListItems(GetListView1(Me))) <> 0
            If Not hasSelection Then
                Return
            End If
            Dim itemText As String = CStr(GetSubItemText(GetSubItemAt(GetListItemSubItems(GetSelectedListItem(GetSelectedListItems(GetListView1(Me)), 0)), 0)))
            Dim prompt As New PromptForm(CStr(ConcatStrings(GetResourceObject(47936), itemText, GetResourceObject(47950))), CStr(GetResourceObject(16034)))
            Dim confirmed As Boolean = ShowFormDialog(prompt) = DialogResult.OK
            If Not confirmed Then
                Return
            End If
            ' Processing continues only when IsBlankValue returns True for the item text.
            ' Otherwise a message is shown and the worker is not started.
            Dim accepted As Boolean = IsBlankValue(itemText)
            If Not accepted Then
                Dim invalidMessage As New DraggableForm(CStr(GetResourceObject(47972)), CStr(GetResourceObject(3332)))
                ShowFormDialog(invalidMessage)
                Return
            End If
            SetWorkerReportsProgress(GetFormState(Me), True)
            SetWorkerSupportsCancellation(GetFormState(Me), True)
            ' The start is skipped while the worker is busy, so a repeated click does not start a
            ' second run. The message below is shown either way.
            Dim isIdle As Boolean = Not IsWorkerBusy(GetFormState(Me))
            If isIdle Then
                StartWorkerAsync(GetFormState(Me))
            End If
            Dim message As New DraggableForm(CStr(GetResourceObject(47958)), CStr(GetResourceObject(3332)))
            ShowFormDialog(message)
        End Sub

        Private Sub OnImportClick(sender As Object, e As EventArgs)
            Dim progress As New ProgressDialog()
            Dim confirmed As Boolean = ShowFormDialog(progress) = DialogResult.OK
            If Not confirmed Then
                Return
            End If
            SetReportedValue(GetProgressBar(Me), 0L)
            ReportErrorText(GetProgressBar(Me), GetResourceObject(47986))
            ApplyStatusReset(GetProgressBar(Me))
            SetVisible(GetProgressBar(Me), True)
            ProcessPendingEvents()
            Dim state As InitState = New InitState()
            ' The fresh InitState is replaced at once by the shared AppState.dec object, and the
            ' loop writes into that object.
            state = DirectCast(AppState.dec, InitState)
            ' The loop runs over whatever rows holds after ReadStringRows, not over this
            ' one-element starting array.
            Dim rows As String() = New String(0) {}
            DatabaseHelper.ReadStringRows(rows)
            Try
                For i As Integer = 0 To rows.Length - 1
                    ProcessPendingEvents()
                    state.Title = rows(i)
                    ' Nothing entries are skipped without any processing.
                    Dim hasTitle As Boolean = state.Title IsNot Nothing
                    If hasTitle Then
                        Dim same As Boolean = CompareObjectValues(state.Label, state.Title)
                        If same Then
                            IsShortValue(state)
                        Else
                            IsValueEmpty(state)
                        End If
                    End If
                Next
                ' _currentValue is set and the worker started only if the whole loop finished
                ' without an exception.
                _currentValue = state.Label
                SetWorkerReportsProgress(GetFormState(Me), True)
                SetWorkerSupportsCancellation(GetFormState(Me), True)
                Dim isIdle As Boolean = Not IsWorkerBusy(GetFormState(Me))
                If isIdle Then
                    StartWorkerAsync(GetFormState(Me))
                End If
                SetVisible(GetProgressBar(Me), False)
                Dim message As New DraggableForm(CStr(GetResourceObject(48022)), CStr(GetResourceObject(3332)))
                FocusControl(Me)
                ShowFormDialog(message)
            Catch ex As Exception
                SetVisible(GetProgressBar(Me), False)
                Dim errorMessage As New DraggableForm(CStr(GetResourceObject(48042)), CStr(GetResourceObject(3332)))
                FocusControl(Me)
                ShowFormDialog(errorMessage)
            End Try
        End Sub

        Private Sub OnOpenFileClick(sender As Object, e As EventArgs)
            Dim dialog As New OpenFileDialog()
            SetFileFilter(dialog, GetResourceObject(26552))
            ' FilterIndex is 1-based, so 2 selects the second pattern in the filter string.
            SetFilterIndex(dialog, 2)
            SetRestoreDirectory(dialog, True)
            Dim selected As Boolean = ShowDialogBox(dialog) = DialogResult.OK
            If Not selected Then
                Return
            End If
            ' If loading the file into the grid fails, the method stops and the row-count label
            ' keeps its old value.
            Dim loaded As Boolean = ValidatePair(GetDataGridView1(Me), GetFileName(dialog))
            If Not loaded Then
                Return
            End If
            ' The row count is shown before the CanProceed check, so it is updated even when the
            ' run is blocked.
            SetLabelText(GetLabel4(Me), IntToText(GetGridRowCount(GetDataGridView1(Me))))
            Dim blocked As Boolean = Not CanProceed(Me)
            If blocked Then
                Dim message As New DraggableForm(CStr(GetResourceObject(26634)), CStr(GetResourceObject(3332)))
                ShowFormDialog(message)
                Return
            End If
            RunQuery(Me)
        End Sub

        Private Function ValidateConnection() As Boolean
            Dim result As Boolean = False
            Try
                ' Headers must match the nine expected texts in exactly this order, columns 0 to
                ' 8. AndAlso stops at the first mismatch. Columns after 8 are not checked.
                result = CompareTextValues(GetHeaderText(GetColumnAt(GetColumns(GetDataGridView1(Me)), 0)), GetResourceObject(10892), False) = 0 _
                    AndAlso CompareTextValues(GetHeaderText(GetColumnAt(GetColumns(GetDataGridView1(Me)), 1)), GetResourceObject(47764), False) = 0 _
                    AndAlso CompareTextValues(GetHeaderText(GetColumnAt(GetColumns(GetDataGridView1(Me)), 2)), GetResourceObject(10864), False) = 0 _
                    AndAlso CompareTextValues(GetHeaderText(GetColumnAt(GetColumns(GetDataGridView1(Me)), 3)), GetResourceObject(48538), False) = 0 _
                    AndAlso CompareTextValues(GetHeaderText(GetColumnAt(GetColumns(GetDataGridView1(Me)), 4)), GetResourceObject(48526), False) = 0 _
                    AndAlso CompareTextValues(GetHeaderText(GetColumnAt(GetColumns(GetDataGridView1(Me)), 5)), GetResourceObject(48514), False) = 0 _
                    AndAlso CompareTextValues(GetHeaderText(GetColumnAt(GetColumns(GetDataGridView1(Me)), 6)), GetResourceObject(48502), False) = 0 _
                    AndAlso CompareTextValues(GetHeaderText(GetColumnAt(GetColumns(GetDataGridView1(Me)), 7)), GetResourceObject(48490), False) = 0 _
                    AndAlso CompareTextValues(GetHeaderText(GetColumnAt(GetColumns(GetDataGridView1(Me)), 8)), GetResourceObject(48478), False) = 0
            Catch ex As Exception
                ' Any exception, such as a grid with fewer than nine columns, counts as a failed
                ' match.
                result = False
            End Try
            Return result
        End Function

        Private Sub OnVerifyClick(sender As Object, e As EventArgs)
            Dim grid As Object = GetDataGridView1(Me)
            Dim caption As Object = GetResourceObject(26216)
            Dim fileName As String = CStr(GetResourceObject(3540))
            ' A cancelled or failed export returns without any message.
            Dim exported As Boolean = ExportHelper.ExportGridWithDialog(grid, CStr(caption), fileName)
            If Not exported Then
                Return
            End If
            Dim message As New DraggableForm(CStr(GetResourceObject(26228)), CStr(GetResourceObject(3332)))
            ShowFormDialog(message)
        End Sub

        Private Sub OnFileDragEnter(sender As Object, e As DragEventArgs)
            Dim hasFiles As Boolean = HasDataFormat(GetDragData(e), DataFormats.FileDrop)
            If hasFiles Then
                ' Only file drops are accepted, and OnFileDragDrop assumes this format.
                SetDragEffect(e, DragDropEffects.Move)
            Else
                SetDragEffect(e, DragDropEffects.None)
            End If
        End Sub

        Private Sub OnFileDragDrop(sender As Object, e As DragEventArgs)
            Dim files As String() = DirectCast(GetDataOfFormat(GetDragData(e), DataFormats.FileDrop, False), String())
            ' A drop of more than one file is ignored without a message, so only a single-file
            ' drop reaches the grid.
            Dim tooMany As Boolean = files.Length > 1
            If tooMany Then
                Return
            End If
            Dim loaded As Boolean = ValidatePair(GetDataGridView1(Me), files(0))
            If Not loaded Then
                Return
            End If
            SetLabelText(GetLabel4(Me), IntToText(GetGridRowCount(GetDataGridView1(Me))))
            Dim blocked As Boolean = Not CanProceed(Me)
            If blocked Then
                Dim message As New DraggableForm(CStr(GetResourceObject(26634)), CStr(GetResourceObject(3332)))
                ShowFormDialog(message)
                Return
            End If
            RunQuery(Me)
        End Sub

        Private Sub LoadRecords()
            ' Column 0 of every row is cleared before the confirmation prompt, so it stays cleared
            ' even if the user cancels.
            For rowIndex As Integer = 0 To GetGridRowCount(GetDataGridView1(Me)) - 1
                ProcessPendingEvents()
                SetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 0), "")
            Next
            Dim prompt As New PromptForm(CStr(GetResourceObject(48056)), CStr(GetResourceObject(16034)))
            Dim confirmed As Boolean = ShowFormDialog(prompt) = DialogResult.OK
            If Not confirmed Then
                Return
            End If
            SetReportedValue(GetProgressBar(Me), 0L)
            ReportErrorText(GetProgressBar(Me), GetResourceObject(48092))
            ApplyStatusReset(GetProgressBar(Me))
            SetVisible(GetProgressBar(Me), True)
            Dim asked As Boolean = False
            Dim overwrite As Boolean = False
            For i As Integer = 0 To GetGridRowCount(GetDataGridView1(Me)) - 1
                ProcessPendingEvents()
                Dim state As New InitState()
                ' Each cell is read in its own Try, so one bad cell falls back to "" or 0 instead
                ' of dropping the row. Columns 1 to 8 map in order to Label, Title, Scale, Ratio,
                ' Speed, Angle, Delay and Weight.
                Try
                    state.Label = ObjectToText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), 1)))
                Catch ex As Exception
                    state.Label = ""
                End Try
                Try
                    state.Title = ObjectToText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), 2)))
                Catch ex As Exception
                    state.Title = ""
                End Try
                Try
                    state.Scale = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), 3)))
                Catch ex As Exception
                    state.Scale = 0
                End Try
                Try
                    state.Ratio = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), 4)))
                Catch ex As Exception
                    state.Ratio = 0
                End Try
                Try
                    state.Speed = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), 5)))
                Catch ex As Exception
                    state.Speed = 0
                End Try
                Try
                    state.Angle = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), 6)))
                Catch ex As Exception
                    state.Angle = 0
                End Try
                Try
                    state.Delay = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), 7)))
                Catch ex As Exception
                    state.Delay = 0
                End Try
                Try
                    state.Weight = ParseObjectNumber(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), 8)))
                Catch ex As Exception
                    state.Weight = 0
                End Try
                ReportErrorText(GetProgressBar(Me), JoinFourStrings(GetResourceObject(48116), state.Label, GetResourceObject(4334), state.Title))
                ' Rows with an empty label are skipped entirely, including for the overwrite
                ' prompt.
                Dim hasLabel As Boolean = Not (CompareTextValues(state.Label, "", False) = 0)
                If hasLabel Then
                    ' The overwrite prompt is asked at most once per run, on the first row with a
                    ' non-empty label. If that row's label is not flagged, asked still becomes
                    ' True and overwrite stays False for every later row.
                    If Not asked Then
                        If IsFlagged(state.Label) Then
                            Dim overwritePrompt As New PromptForm(CStr(GetResourceObject(48136)), CStr(GetResourceObject(16034)))
                            overwrite = ShowFormDialog(overwritePrompt) = DialogResult.OK
                        End If
                        asked = True
                    End If
                    ' When Label equals Title, IsShortValue runs only if the user confirmed
                    ' overwrite. Otherwise IsValueEmpty runs whatever the answer was.
                    Dim same As Boolean = CompareObjectValues(state.Label, state.Title)
                    If same Then
                        If overwrite Then
                            IsShortValue(state)
                        End If
                    Else
                        IsValueEmpty(state)
                    End If
                End If
            Next
            ' The progress bar is hidden before the worker starts, and the worker carries on with
            ' the processing in the background.
            SetVisible(GetProgressBar(Me), False)
            SetWorkerReportsProgress(GetFormState(Me), True)
            SetWorkerSupportsCancellation(GetFormState(Me), True)
            Dim isIdle As Boolean = Not IsWorkerBusy(GetFormState(Me))
            If isIdle Then
                StartWorkerAsync(GetFormState(Me))
            End If
            Dim message As New DraggableForm(CStr(GetResourceObject(48168)), CStr(GetResourceObject(3332)))
            ShowFormDialog(message)
        End Sub

        Private Sub OnHelpClick(sender As Object, e As EventArgs)
            ' The help menu items each send a keystroke sequence stored in resources instead of
            ' opening help directly.
            SendKeystrokes(GetResourceObject(23744))
        End Sub

        Private Sub OnContentsClick(sender As Object, e As EventArgs)
            SendKeystrokes(GetResourceObject(23752))
        End Sub

        Private Sub OnIndexClick(sender As Object, e As EventArgs)
            SendKeystrokes(GetResourceObject(23760))
        End Sub

        Private Sub OnSearchClick(sender As Object, e As EventArgs)
            SendKeystrokes(GetResourceObject(23768))
        End Sub

        Private Sub OnAboutClick(sender As Object, e As EventArgs)
            SendKeystrokes(GetResourceObject(23776))
        End Sub

        Friend Shared Sub InitializeApplication()
            Bootstrapper.Initialize()
        End Sub
    End Class
End Namespace
