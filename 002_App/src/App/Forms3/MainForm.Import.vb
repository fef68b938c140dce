' Handles the main form's list-load, import, spreadsheet-load, export, drag-and-drop and help-menu
' actions, and supplies the one-line shared helpers those handlers call for controls, dialogs,
' background workers, text conversion and DataAccess5.DatabaseHelper. Rows reach the database by
' two routes. OnImportClick writes strings read through DatabaseHelper into the shared
' AppState.CurrentInitState. OnOpenFileClick and OnFileDragDrop load a spreadsheet into the grid,
' check its nine header captions through CanProceed/ValidateConnection, then run LoadRecords to
' build one InitState per grid row. Both routes pick per row between IsShortValue and IsValueEmpty
' from the result of CompareObjectValues, then start the first background worker unless it is
' already busy.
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

        ''' <summary>
        ''' Needs a selected list item; anything else returns at once. The chosen text goes into a
        ''' confirmation prompt and then to IsBlankValue. A False result shows an error message and
        ''' stops. A True result starts the first worker and shows a completion message.
        ''' </summary>
        Private Sub OnLoadClick(sender As Object, e As EventArgs)
            Dim hasSelection As Boolean = GetSelectedItemCount(GetSelectedListItems(GetListView1(Me))) <> 0
            If Not hasSelection Then
                Return
            End If
            ' SubItems(0) of a ListViewItem is the item's own Text, so this reads the main caption
            ' of the first selected item, not a detail column.
            Dim itemText As String = CStr(GetSubItemText(GetSubItemAt(GetListItemSubItems(GetSelectedListItem(GetSelectedListItems(GetListView1(Me)), 0)), 0)))
            ' The prompt text is resource 47936, then the item text, then resource 47950, joined
            ' by ConcatStrings. Resource 16034 supplies the caption.
            Dim prompt As New PromptForm(CStr(ConcatStrings(GetResourceObject(47936), itemText, GetResourceObject(47950))), CStr(GetResourceObject(16034)))
            Dim confirmed As Boolean = ShowFormDialog(prompt) = DialogResult.OK
            ' ShowDialog does not dispose the form when it closes, so each modal form in this file
            ' is disposed by its caller right after the call returns.
            prompt.Dispose()
            If Not confirmed Then
                Return
            End If
            ' IsBlankValue forwards the text to DatabaseHelper.RunCommand. The flow continues only
            ' when that call returns True.
            Dim accepted As Boolean = IsBlankValue(itemText)
            If Not accepted Then
                Dim invalidMessage As New DraggableForm(CStr(GetResourceObject(47972)), CStr(GetResourceObject(3332)))
                ShowFormDialog(invalidMessage)
                invalidMessage.Dispose()
                Return
            End If
            ' Both worker flags are set before each start so the run may report progress and be
            ' cancelled. The IsBusy check is needed because RunWorkerAsync throws
            ' InvalidOperationException while a run is in progress. When the worker is busy, no
            ' new run starts, but the message below is still shown.
            SetWorkerReportsProgress(GetFormState(Me), True)
            SetWorkerSupportsCancellation(GetFormState(Me), True)
            Dim isIdle As Boolean = Not IsWorkerBusy(GetFormState(Me))
            If isIdle Then
                StartWorkerAsync(GetFormState(Me))
            End If
            Dim message As New DraggableForm(CStr(GetResourceObject(47958)), CStr(GetResourceObject(3332)))
            ShowFormDialog(message)
            message.Dispose()
        End Sub

        ''' <summary>
        ''' Runs only after the ProgressDialog closes with OK. It writes every string row read from
        ''' DatabaseHelper into the shared InitState, then starts the first worker. Any exception
        ''' inside the Try hides the progress bar and shows an error message instead of the done
        ''' message.
        ''' </summary>
        Private Sub OnImportClick(sender As Object, e As EventArgs)
            Dim progress As New ProgressDialog()
            Dim confirmed As Boolean = ShowFormDialog(progress) = DialogResult.OK
            progress.Dispose()
            If Not confirmed Then
                Return
            End If
            ' Resets the progress bar to 0 with a status text, repaints it and shows it. DoEvents
            ' then lets it paint before the loop starts.
            SetReportedValue(GetProgressBar(Me), 0L)
            ReportErrorText(GetProgressBar(Me), GetResourceObject(47986))
            ApplyStatusReset(GetProgressBar(Me))
            SetVisible(GetProgressBar(Me), True)
            ProcessPendingEvents()
            Dim state As InitState = New InitState()
            ' The fresh InitState is replaced at once by the shared AppState.CurrentInitState object, and the
            ' loop writes into that object.
            state = DirectCast(AppState.CurrentInitState, InitState)
            ' The array starts with one element. The loop covers every entry the array holds once
            ' ReadStringRows returns.
            Dim rows As String() = New String(0) {}
            DatabaseHelper.ReadStringRows(rows)
            Try
                For i As Integer = 0 To rows.Length - 1
                    ' DoEvents on each pass keeps the window responsive during the loop. It also
                    ' lets other UI events run while the import is in progress.
                    ProcessPendingEvents()
                    ' Title is assigned even when the row is Nothing, so a Nothing row clears the
                    ' previous title and is then skipped by the check below.
                    state.Title = rows(i)
                    Dim hasTitle As Boolean = state.Title IsNot Nothing
                    If hasTitle Then
                        ' CompareObjectValues runs DatabaseHelper.SaveRecordText(Label, Title).
                        ' True sends the state to SaveRecordWithParameters through IsShortValue,
                        ' and False sends it to InsertRecord through IsValueEmpty. Neither return
                        ' value is checked.
                        Dim same As Boolean = CompareObjectValues(state.Label, state.Title)
                        If same Then
                            IsShortValue(state)
                        Else
                            IsValueEmpty(state)
                        End If
                    End If
                Next
                ' The loop assigns only Title. _currentValue receives whatever Label the shared
                ' state holds once the database calls finish.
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
                message.Dispose()
            Catch ex As Exception
                SetVisible(GetProgressBar(Me), False)
                Dim errorMessage As New DraggableForm(CStr(GetResourceObject(48042)), CStr(GetResourceObject(3332)))
                FocusControl(Me)
                ShowFormDialog(errorMessage)
                errorMessage.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' Lets the user pick a file, loads it into the grid through
        ''' ExportHelper.LoadExcelIntoGrid, shows the row count, and runs LoadRecords only when the
        ''' header check passes.
        ''' </summary>
        Private Sub OnOpenFileClick(sender As Object, e As EventArgs)
            Dim dialog As New OpenFileDialog()
            SetFileFilter(dialog, GetResourceObject(26552))
            ' FilterIndex is 1-based, so 2 preselects the second description/pattern pair in the
            ' filter string from resource 26552.
            SetFilterIndex(dialog, 2)
            SetRestoreDirectory(dialog, True)
            ' The dialog is disposed on both the cancel path and the success path. FileName is
            ' read before disposal.
            Dim selected As Boolean = ShowDialogBox(dialog) = DialogResult.OK
            If Not selected Then
                dialog.Dispose()
                Return
            End If
            ' ValidatePair performs the spreadsheet load. A False result leaves the label and the
            ' database untouched.
            Dim loaded As Boolean = ValidatePair(GetDataGridView1(Me), GetFileName(dialog))
            dialog.Dispose()
            If Not loaded Then
                Return
            End If
            ' Label 4 shows the grid's RowCount as text, for example 120 rows gives "120".
            SetLabelText(GetLabel4(Me), IntToText(GetGridRowCount(GetDataGridView1(Me))))
            ' CanProceed runs ValidateConnection. A header mismatch shows resource message 26634,
            ' and no row is written.
            Dim blocked As Boolean = Not CanProceed(Me)
            If blocked Then
                Dim message As New DraggableForm(CStr(GetResourceObject(26634)), CStr(GetResourceObject(3332)))
                ShowFormDialog(message)
                message.Dispose()
                Return
            End If
            RunQuery(Me)
        End Sub

        ''' <summary>
        ''' Returns True only when the first nine grid column headers match resource strings 10892,
        ''' 47764, 10864, 48538, 48526, 48514, 48502, 48490 and 48478, in that order.
        ''' </summary>
        Private Function ValidateConnection() As Boolean
            Dim result As Boolean = False
            Try
                ' CompareTextValues with False is a binary, case-sensitive comparison that returns
                ' 0 on equality. AndAlso stops at the first mismatch, so a wrong header in column
                ' 1 skips columns 2 to 8.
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
                ' A grid with fewer than nine columns makes the column indexer throw. That case
                ' lands here and counts as a failed check, not an error.
                result = False
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Hands the grid to ExportHelper.ExportGridWithDialog with caption resource 26216 and
        ''' default file name resource 3540. The success message appears only when the export
        ''' returns True.
        ''' </summary>
        Private Sub OnVerifyClick(sender As Object, e As EventArgs)
            Dim grid As Object = GetDataGridView1(Me)
            Dim caption As Object = GetResourceObject(26216)
            Dim fileName As String = CStr(GetResourceObject(3540))
            Dim exported As Boolean = ExportHelper.ExportGridWithDialog(grid, CStr(caption), fileName)
            If Not exported Then
                Return
            End If
            Dim message As New DraggableForm(CStr(GetResourceObject(26228)), CStr(GetResourceObject(3332)))
            ShowFormDialog(message)
            message.Dispose()
        End Sub

        ''' <summary>
        ''' Shows the Move cursor only while the dragged data carries a file list. Any other data
        ''' gets None, so the form does not accept the drop.
        ''' </summary>
        Private Sub OnFileDragEnter(sender As Object, e As DragEventArgs)
            Dim hasFiles As Boolean = HasDataFormat(GetDragData(e), DataFormats.FileDrop)
            If hasFiles Then
                SetDragEffect(e, DragDropEffects.Move)
            Else
                SetDragEffect(e, DragDropEffects.None)
            End If
        End Sub

        ''' <summary>
        ''' Follows the same load, count, header-check and LoadRecords path as OnOpenFileClick, with
        ''' the dropped path in place of a dialog.
        ''' </summary>
        Private Sub OnFileDragDrop(sender As Object, e As DragEventArgs)
            Dim files As String() = DirectCast(GetDataOfFormat(GetDragData(e), DataFormats.FileDrop, False), String())
            ' Only a single dropped file is handled. A drop of two or more files returns without
            ' loading anything.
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
                message.Dispose()
                Return
            End If
            RunQuery(Me)
        End Sub

        ''' <summary>
        ''' Writes every grid row to the database after one confirmation prompt. Columns 1 to 8 map
        ''' to Label, Title, Scale, Ratio, Speed, Angle, Delay and Weight. Column 0 is blanked
        ''' first.
        ''' </summary>
        Private Sub LoadRecords()
            ' Column 0 is cleared before the prompt, so cancelling the prompt still leaves that
            ' column empty in every row.
            For rowIndex As Integer = 0 To GetGridRowCount(GetDataGridView1(Me)) - 1
                ProcessPendingEvents()
                SetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 0), "")
            Next
            Dim prompt As New PromptForm(CStr(GetResourceObject(48056)), CStr(GetResourceObject(16034)))
            Dim confirmed As Boolean = ShowFormDialog(prompt) = DialogResult.OK
            prompt.Dispose()
            If Not confirmed Then
                Return
            End If
            SetReportedValue(GetProgressBar(Me), 0L)
            ReportErrorText(GetProgressBar(Me), GetResourceObject(48092))
            ApplyStatusReset(GetProgressBar(Me))
            SetVisible(GetProgressBar(Me), True)
            Dim asked As Boolean = False
            Dim overwrite As Boolean = False
            ' Each row gets a new InitState, unlike OnImportClick, which reuses one shared object.
            For i As Integer = 0 To GetGridRowCount(GetDataGridView1(Me)) - 1
                ProcessPendingEvents()
                Dim state As New InitState()
                Try
                    ' Each cell is read inside its own Try, so a bad cell resets only its own
                    ' field. Text fields fall back to "" and number fields fall back to 0.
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
                    ' Val reads the leading number and ignores the rest. "3.5kg" gives 3.5, "abc"
                    ' gives 0, and a decimal comma is not read as a decimal point.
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
                ' The progress text is resource 48116, the label, resource 4334, then the title.
                ' It is updated before the row is written.
                ReportErrorText(GetProgressBar(Me), JoinFourStrings(GetResourceObject(48116), state.Label, GetResourceObject(4334), state.Title))
                ' Rows with an empty label are skipped entirely. VB string comparison treats
                ' Nothing as "", so a null cell also counts as blank.
                Dim hasLabel As Boolean = Not (CompareTextValues(state.Label, "", False) = 0)
                If hasLabel Then
                    ' The overwrite prompt is asked at most once per run, on the first row whose
                    ' label is flagged, and its answer holds for every later row.
                    If Not asked Then
                        ' IsFlagged runs DatabaseHelper.CheckRecord on the label.
                        If IsFlagged(state.Label) Then
                            Dim overwritePrompt As New PromptForm(CStr(GetResourceObject(48136)), CStr(GetResourceObject(16034)))
                            overwrite = ShowFormDialog(overwritePrompt) = DialogResult.OK
                            overwritePrompt.Dispose()
                            asked = True
                        End If
                    End If
                    ' Example: row 1 has label "A", which is not flagged, and CompareObjectValues
                    ' returns True. Because overwrite is still False, nothing is written for that
                    ' row. Row 2 has a flagged label and the user answers OK, so matching rows
                    ' from then on go to IsShortValue. A False result always goes to IsValueEmpty,
                    ' whatever the overwrite answer.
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
            ' The bar is hidden before the worker starts. The worker gets the same flag setup and
            ' busy guard as in OnLoadClick.
            SetVisible(GetProgressBar(Me), False)
            SetWorkerReportsProgress(GetFormState(Me), True)
            SetWorkerSupportsCancellation(GetFormState(Me), True)
            Dim isIdle As Boolean = Not IsWorkerBusy(GetFormState(Me))
            If isIdle Then
                StartWorkerAsync(GetFormState(Me))
            End If
            Dim message As New DraggableForm(CStr(GetResourceObject(48168)), CStr(GetResourceObject(3332)))
            ShowFormDialog(message)
            message.Dispose()
        End Sub

        Private Sub OnHelpClick(sender As Object, e As EventArgs)
            ' SendKeys.Send types the resource string into the application that has focus. The
            ' same holds for the four handlers below, each with its own resource id.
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

        ''' <summary>
        ''' Runs Bootstrapper.Initialize for the whole application.
        ''' </summary>
        Friend Shared Sub InitializeApplication()
            Bootstrapper.Initialize()
        End Sub

        Friend Shared Sub RunFormSetup(f As MainForm)
            f.InitializeComponent()
        End Sub
        ''' <summary>
        ''' Ignores the form argument and runs the application-wide InitializeApplication.
        ''' </summary>
        Friend Shared Sub CallPostSetup(f As MainForm)
            InitializeApplication()
        End Sub
        ''' <summary>
        ''' Every resource id in this file resolves through Localization3.ResourceLookup.GetString.
        ''' Callers convert the result with CStr.
        ''' </summary>
        Friend Shared Function GetResourceObject(id As Integer) As Object
            Return Localization3.ResourceLookup.GetString(id)
        End Function
        Friend Shared Function GetNameSource() As Object
            Return Application.OpenForms
        End Function
        ''' <summary>
        ''' Returns the first open form of that UI type from the collection, or Nothing when none is
        ''' open.
        ''' </summary>
        Friend Shared Function GetBillingRecord(forms As Object) As Object
            Return CType(forms, FormCollection).OfType(Of App.Ui.快递出账易综合版)().FirstOrDefault()
        End Function
        ''' <summary>
        ''' The progress and status handler pairs must receive the same delegate instance to add and
        ''' remove. Removing a different instance leaves the original subscription in place.
        ''' </summary>
        Friend Shared Sub ApplyTrackerEvent(hub As Object, handler As Object)
            CType(hub, Global.Events.EventHub).AddProgressHandler(CType(handler, Global.Events.EventHub.ProgressHandler))
        End Sub
        Friend Shared Sub ApplyTrackerItem(hub As Object, handler As Object)
            CType(hub, Global.Events.EventHub).AddStatusHandler(CType(handler, Global.Events.EventHub.StringEventHandler))
        End Sub
        Friend Shared Sub ReleaseTrackerEvent(hub As Object, handler As Object)
            CType(hub, Global.Events.EventHub).RemoveProgressHandler(CType(handler, Global.Events.EventHub.ProgressHandler))
        End Sub
        Friend Shared Sub RemoveTrackerItem(hub As Object, handler As Object)
            CType(hub, Global.Events.EventHub).RemoveStatusHandler(CType(handler, Global.Events.EventHub.StringEventHandler))
        End Sub
        ''' <summary>
        ''' Refresh repaints at once, while Invalidate below only queues a repaint for the next
        ''' paint message.
        ''' </summary>
        Friend Shared Sub InvokeReload(f As MainForm)
            f.Refresh()
        End Sub
        Friend Shared Sub InvokeRefresh(f As MainForm)
            f.Invalidate()
        End Sub
        ''' <summary>
        ''' The four worker accessors return separate BackgroundWorker fields. Only the first one is
        ''' started in this file.
        ''' </summary>
        Friend Shared Function GetFormState(f As MainForm) As System.ComponentModel.BackgroundWorker
            Return f._backgroundWorker1
        End Function
        Friend Shared Function GetPendingRecordSet(f As MainForm) As System.ComponentModel.BackgroundWorker
            Return f._secondBackgroundWorker
        End Function
        Friend Shared Function GetActiveRecordSet(f As MainForm) As System.ComponentModel.BackgroundWorker
            Return f._thirdBackgroundWorker
        End Function
        Friend Shared Function GetCachedDataView(f As MainForm) As System.ComponentModel.BackgroundWorker
            Return f._backgroundWorker4
        End Function
        ''' <summary>
        ''' Field accessors like these let the shared helpers reach the form's controls, with the
        ''' form passed in as an argument.
        ''' </summary>
        Friend Shared Function GetProgressBar(f As MainForm) As Utilities2.ProgressIndicator
            Return f._myProgress1
        End Function
        Friend Shared Function GetPanel5(f As MainForm) As Panel
            Return f._fifthPanel
        End Function
        Friend Shared Function GetDataGridView1(f As MainForm) As DataGridView
            Return f._dataGridView
        End Function
        Friend Shared Function GetLabel4(f As MainForm) As Label
            Return f._fourthLabel
        End Function
        Friend Shared Function GetListView1(f As MainForm) As ListView
            Return f._listView
        End Function
        Friend Shared Function GetComboBox1(f As MainForm) As ComboBox
            Return f._comboBox
        End Function
        Friend Shared Function GetTextBox1(f As MainForm) As TextBox
            Return f._firstTextBox
        End Function
        Friend Shared Function GetTextBox2(f As MainForm) As TextBox
            Return f._secondTextBox
        End Function
        Friend Shared Function GetTextBox3(f As MainForm) As TextBox
            Return f._thirdTextBox
        End Function
        Friend Shared Function GetTextBox4(f As MainForm) As TextBox
            Return f._fourthTextBox
        End Function
        Friend Shared Function GetTextBox5(f As MainForm) As TextBox
            Return f._fifthTextBox
        End Function
        Friend Shared Function GetTextBox6(f As MainForm) As TextBox
            Return f._sixthTextBox
        End Function
        Friend Shared Function GetTextBox7(f As MainForm) As TextBox
            Return f._seventhTextBox
        End Function
        Friend Shared Function GetTextBox8(f As MainForm) As TextBox
            Return f._eighthTextBox
        End Function
        ''' <summary>
        ''' FindForm returns Nothing when the host control is not yet placed on a form.
        ''' </summary>
        Friend Shared Sub ApplyStatusValue(progress As Utilities2.ProgressIndicator, host As Control)
            progress.InitProgress(host.FindForm())
        End Sub
        Friend Shared Sub SetReportedValue(progress As Utilities2.ProgressIndicator, value As Long)
            progress.Value = value
        End Sub
        Friend Shared Sub ReportErrorText(progress As Utilities2.ProgressIndicator, text As Object)
            progress.Text = CStr(text)
        End Sub
        Friend Shared Sub ApplyStatusReset(progress As Utilities2.ProgressIndicator)
            progress.Refresh()
        End Sub
        Friend Shared Sub SetVisible(c As Control, value As Boolean)
            c.Visible = value
        End Sub
        ''' <summary>
        ''' GetRowsSnapshot and ForwardAction forward one InitState through the form's ReadRecord
        ''' and WriteRecord.
        ''' </summary>
        Friend Shared Function GetRowsSnapshot(f As MainForm) As InitState
            Return f.ReadRecord()
        End Function
        Friend Shared Sub ForwardAction(f As MainForm, record As InitState)
            f.WriteRecord(record)
        End Sub
        Friend Shared Function CanProceed(f As MainForm) As Boolean
            Return f.ValidateConnection()
        End Function
        Friend Shared Sub RunQuery(f As MainForm)
            f.LoadRecords()
        End Sub
        ''' <summary>
        ''' Both row events pass the sender, cast to DataTable, to HandleLoad. A sender of any other
        ''' type throws here.
        ''' </summary>
        Private Sub OnTableRowChanged(sender As Object, e As EventArgs)
            HandleLoad(CType(sender, DataTable), e)
        End Sub
        Private Sub OnTableRowDeleted(sender As Object, e As EventArgs)
            HandleLoad(CType(sender, DataTable), e)
        End Sub
        ''' <summary>
        ''' Runs as a DoWork handler on the worker thread. It passes a one-element array to
        ''' FillStringRows, keeps the returned flag in _hasMore and the array in _lastState.
        ''' </summary>
        Private Sub FetchList(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
            Dim rows(0) As String
            _hasMore = DataAccess5.DatabaseHelper.FillStringRows(rows)
            _lastState = rows
        End Sub
        ''' <summary>
        ''' Works like FetchList, but passes text box 2's current text to ExecuteQueryIntoArray as
        ''' the query argument.
        ''' </summary>
        Private Sub FetchSearchList(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
            Dim rows(0) As String
            _hasMore = DataAccess5.DatabaseHelper.ExecuteQueryIntoArray(rows, GetTextBox2(Me).Text)
            _lastState = rows
        End Sub
        ''' <summary>
        ''' Each wrapper from here to IsFlagged forwards to exactly one DatabaseHelper method. Go by
        ''' that call, not the wrapper's name: for example, IsValueEmpty inserts a record.
        ''' </summary>
        Friend Shared Function ConvertObjectValue(key As Object) As DataTable
            Return DataAccess5.DatabaseHelper.GetDataTable(key)
        End Function
        Friend Shared Function NormalizeObjectValue(text As Object) As DataTable
            Return DataAccess5.DatabaseHelper.LoadDataTable(text)
        End Function
        Friend Shared Function IsLongValueValid(id As Long) As Boolean
            Return DataAccess5.DatabaseHelper.HasRecordForId(id)
        End Function
        Friend Shared Function IsObjectValueValid(record As InitState) As Boolean
            Return DataAccess5.DatabaseHelper.UpdateRecord(record)
        End Function
        Friend Shared Function CompareObjectValues(label As Object, title As Object) As Boolean
            Return DataAccess5.DatabaseHelper.SaveRecordText(label, title)
        End Function
        Friend Shared Function IsValueEmpty(record As InitState) As Boolean
            Return DataAccess5.DatabaseHelper.InsertRecord(record)
        End Function
        Friend Shared Function IsShortValue(record As InitState) As Boolean
            Return DataAccess5.DatabaseHelper.SaveRecordWithParameters(record)
        End Function
        Friend Shared Function AreValuesEqual(label As Object, title As Object) As Boolean
            Return DataAccess5.DatabaseHelper.RunStoredQuery(label, title)
        End Function
        Friend Shared Function IsBlankValue(label As Object) As Boolean
            Return DataAccess5.DatabaseHelper.RunCommand(label)
        End Function
        Friend Shared Function IsFlagged(label As Object) As Boolean
            Return DataAccess5.DatabaseHelper.CheckRecord(label)
        End Function
        ''' <summary>
        ''' Loads a spreadsheet file into the grid through ExportHelper. The result is the load's
        ''' success flag.
        ''' </summary>
        Friend Shared Function ValidatePair(grid As DataGridView, path As String) As Boolean
            Return ExportHelper.LoadExcelIntoGrid(grid, path)
        End Function
        ''' <summary>
        ''' Char.IsDigit accepts any Unicode decimal digit, not only 0 to 9.
        ''' </summary>
        Friend Shared Function IsDigitChar(c As Char) As Boolean
            Return Char.IsDigit(c)
        End Function
        Friend Shared Function GetPressedKeyChar(e As KeyPressEventArgs) As Char
            Return e.KeyChar
        End Function
        ''' <summary>
        ''' Setting Handled to True stops the pressed character from reaching the control.
        ''' </summary>
        Friend Shared Sub SetKeyHandled(e As KeyPressEventArgs, value As Boolean)
            e.Handled = value
        End Sub
        Friend Shared Function CharToText(c As Char) As String
            Return CStr(c)
        End Function
        ''' <summary>
        ''' Returns -1, 0 or 1. False compares binary, so "Abc" and "abc" differ, and True compares
        ''' case-insensitively as text. Nothing compares equal to "".
        ''' </summary>
        Friend Shared Function CompareTextValues(a As Object, b As Object, textCompare As Boolean) As Integer
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(a), CStr(b), textCompare)
        End Function
        ''' <summary>
        ''' InStr is 1-based and returns 0 when the part is not found. For example, "abc" and "c"
        ''' give 3.
        ''' </summary>
        Friend Shared Function FindTextPosition(text As Object, part As Object, method As CompareMethod) As Integer
            Return InStr(CStr(text), CStr(part), method)
        End Function
        Friend Shared Function GetTextLength(text As Object) As Integer
            Return Len(CStr(text))
        End Function
        Friend Shared Function GetTextBoxText(box As Control) As String
            Return box.Text
        End Function
        Friend Shared Sub SetTextBoxText(box As Control, text As Object)
            box.Text = CStr(text)
        End Sub
        Friend Shared Function GetComboBoxText(box As ComboBox) As String
            Return box.Text
        End Function
        Friend Shared Sub SetComboBoxText(box As ComboBox, text As Object)
            box.Text = CStr(text)
        End Sub
        ''' <summary>
        ''' Both Val wrappers return the leading numeric part. "12.5 kg" gives 12.5, and text with
        ''' no leading number gives 0.
        ''' </summary>
        Friend Shared Function ParseNumericText(text As Object) As Double
            Return Val(text)
        End Function
        Friend Shared Function ParseObjectNumber(value As Object) As Double
            Return Val(value)
        End Function
        Friend Shared Function DoubleToText(value As Double) As String
            Return CStr(value)
        End Function
        Friend Shared Function IntToText(value As Integer) As String
            Return CStr(value)
        End Function
        Friend Shared Function ObjectToText(value As Object) As String
            Return CStr(value)
        End Function
        ''' <summary>
        ''' CLng rounds halves to even, so 2.5 gives 2 and 3.5 gives 4. Non-numeric text throws.
        ''' </summary>
        Friend Shared Function ToLongValue(value As Object) As Long
            Return CLng(value)
        End Function
        ''' <summary>
        ''' Trim removes leading and trailing spaces only.
        ''' </summary>
        Friend Shared Function TrimText(text As Object) As String
            Return Trim(CStr(text))
        End Function
        ''' <summary>
        ''' CStr(Nothing) is Nothing, and &amp; treats it as "", so a missing part just drops out of
        ''' the result.
        ''' </summary>
        Friend Shared Function ConcatStrings(a As Object, b As Object, c As Object) As String
            Return CStr(a) & CStr(b) & CStr(c)
        End Function
        Friend Shared Function JoinFourStrings(a As Object, b As Object, c As Object, d As Object) As String
            Return CStr(a) & CStr(b) & CStr(c) & CStr(d)
        End Function
        Friend Shared Sub SetGridDataSource(grid As DataGridView, table As Object)
            grid.DataSource = table
        End Sub
        Friend Shared Sub SetLabelText(l As Label, text As String)
            l.Text = text
        End Sub
        Friend Shared Function GetGridRowCount(grid As DataGridView) As Integer
            Return grid.RowCount
        End Function
        Friend Shared Function GetListItems(list As ListView) As ListView.ListViewItemCollection
            Return list.Items
        End Function
        Friend Shared Sub ClearListItems(items As ListView.ListViewItemCollection)
            items.Clear()
        End Sub
        Friend Shared Sub AddListViewItem(items As ListView.ListViewItemCollection, item As ListViewItem)
            items.Add(item)
        End Sub
        ''' <summary>
        ''' The rank is 1-based. A one-element array such as rows(0) gives an upper bound of 0.
        ''' </summary>
        Friend Shared Function GetArrayUpperBound(values As Object, rank As Integer) As Integer
            Return UBound(CType(values, Array), rank)
        End Function
        Friend Shared Function GetSelectedListItems(list As ListView) As ListView.SelectedListViewItemCollection
            Return list.SelectedItems
        End Function
        Friend Shared Function GetSelectedItemCount(items As ListView.SelectedListViewItemCollection) As Integer
            Return items.Count
        End Function
        Friend Shared Function GetSelectedListItem(items As ListView.SelectedListViewItemCollection, index As Integer) As ListViewItem
            Return items(index)
        End Function
        Friend Shared Function GetListItemSubItems(item As ListViewItem) As ListViewItem.ListViewSubItemCollection
            Return item.SubItems
        End Function
        Friend Shared Function GetSubItemAt(items As ListViewItem.ListViewSubItemCollection, index As Integer) As ListViewItem.ListViewSubItem
            Return items(index)
        End Function
        Friend Shared Function GetSubItemText(item As ListViewItem.ListViewSubItem) As String
            Return item.Text
        End Function
        ''' <summary>
        ''' Marshals the call onto the control's UI thread and blocks until it finishes. Only
        ''' args(0) is passed, as the sender, with EventArgs.Empty, so the handler must take a
        ''' sender and EventArgs.
        ''' </summary>
        Friend Shared Sub InvokeOnControl(c As Control, handler As [Delegate], args As Object())
            c.Invoke(handler, args(0), EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' Shows the form modally. The caller owns disposal after it returns.
        ''' </summary>
        Friend Shared Function ShowFormDialog(f As Form) As DialogResult
            Return f.ShowDialog()
        End Function
        Friend Shared Function ShowDialogBox(d As CommonDialog) As DialogResult
            Return d.ShowDialog()
        End Function
        Friend Shared Sub SetWorkerReportsProgress(w As System.ComponentModel.BackgroundWorker, value As Boolean)
            w.WorkerReportsProgress = value
        End Sub
        Friend Shared Sub SetWorkerSupportsCancellation(w As System.ComponentModel.BackgroundWorker, value As Boolean)
            w.WorkerSupportsCancellation = value
        End Sub
        ''' <summary>
        ''' Callers check this before StartWorkerAsync, because starting a busy worker throws.
        ''' </summary>
        Friend Shared Function IsWorkerBusy(w As System.ComponentModel.BackgroundWorker) As Boolean
            Return w.IsBusy
        End Function
        Friend Shared Sub StartWorkerAsync(w As System.ComponentModel.BackgroundWorker)
            w.RunWorkerAsync()
        End Sub
        ''' <summary>
        ''' Application.DoEvents processes queued window messages, so user clicks can run other
        ''' handlers during a loop.
        ''' </summary>
        Friend Shared Sub ProcessPendingEvents()
            Application.DoEvents()
        End Sub
        Friend Shared Sub FocusControl(c As Control)
            c.Focus()
        End Sub
        Friend Shared Sub SetFileFilter(d As FileDialog, filter As Object)
            d.Filter = CStr(filter)
        End Sub
        Friend Shared Sub SetFilterIndex(d As FileDialog, index As Integer)
            d.FilterIndex = index
        End Sub
        Friend Shared Sub SetRestoreDirectory(d As FileDialog, value As Boolean)
            d.RestoreDirectory = value
        End Sub
        ''' <summary>
        ''' FileName stays empty when the user cancels, so callers read it only after an OK result.
        ''' </summary>
        Friend Shared Function GetFileName(d As FileDialog) As String
            Return d.FileName
        End Function
        Friend Shared Function GetColumns(grid As DataGridView) As DataGridViewColumnCollection
            Return grid.Columns
        End Function
        Friend Shared Function GetColumnAt(columns As DataGridViewColumnCollection, index As Integer) As DataGridViewColumn
            Return columns(index)
        End Function
        Friend Shared Function GetHeaderText(column As DataGridViewColumn) As String
            Return column.HeaderText
        End Function
        Friend Shared Function GetGridRows(grid As DataGridView) As DataGridViewRowCollection
            Return grid.Rows
        End Function
        Friend Shared Function GetGridRowAt(rows As DataGridViewRowCollection, index As Integer) As DataGridViewRow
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
        Friend Shared Sub SetCellValue(cell As DataGridViewCell, value As Object)
            cell.Value = value
        End Sub
        ''' <summary>
        ''' CurrentCell is Nothing when no cell is current.
        ''' </summary>
        Friend Shared Function GetCurrentGridCell(grid As DataGridView) As DataGridViewCell
            Return grid.CurrentCell
        End Function
        Friend Shared Function GetCellRowIndex(cell As DataGridViewCell) As Integer
            Return cell.RowIndex
        End Function
        Friend Shared Function GetDragData(e As DragEventArgs) As IDataObject
            Return e.Data
        End Function
        Friend Shared Function HasDataFormat(data As IDataObject, format As String) As Boolean
            Return data.GetDataPresent(format)
        End Function
        ''' <summary>
        ''' With autoConvert False, only data stored in exactly this format is returned.
        ''' </summary>
        Friend Shared Function GetDataOfFormat(data As IDataObject, format As String, autoConvert As Boolean) As Object
            Return data.GetData(format, autoConvert)
        End Function
        Friend Shared Sub SetDragEffect(e As DragEventArgs, effect As DragDropEffects)
            e.Effect = effect
        End Sub
        ''' <summary>
        ''' SendKeys.Send queues the keystrokes to the active application without waiting for them
        ''' to be processed.
        ''' </summary>
        Friend Shared Sub SendKeystrokes(keys As Object)
            SendKeys.Send(CStr(keys))
        End Sub
    End Class
End Namespace
