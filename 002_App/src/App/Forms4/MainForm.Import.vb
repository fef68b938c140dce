' Handles the main form's list, spreadsheet import, export and drag-and-drop commands, over a
' layer of small shared helpers that wrap control access, dialogs, background workers and
' DatabaseHelper calls. A spreadsheet reaches DataGridView1 either through the browse dialog or a
' single dropped file. Both paths load it with ExportHelper.LoadExcelIntoGrid, show the row count
' in Label4 and check the ten column headers, then ReadRecordFromForm walks every row and writes
' it to the database. The load, save and import paths all finish by starting BackgroundWorker1 if
' it is idle, and ProgressIndicator1 is shown while rows are processed. Long loops call
' Application.DoEvents so the window keeps repainting, which also lets user input be handled in
' the middle of a loop.
Imports App.Dialogs
Imports App.Dialogs3
Imports App.Database
Imports Application2
Imports DataExport2

Namespace App.Forms4
    Partial Class MainForm
        Inherits Form

        ''' <summary>
        ''' Acts only on the first selected list item, using its first subitem's text as the name,
        ''' and does nothing when no item is selected. After the user confirms a prompt, the name
        ''' goes to CanProcessValue, which returns DatabaseHelper.RemoveRecord's result. True starts
        ''' BackgroundWorker1 and shows one message; False shows a different message. Cancelling the
        ''' prompt leaves the database untouched.
        ''' </summary>
        Private Sub HandleLoadClick(sender As Object, e As EventArgs)
            If GetSelectedCount(GetSelectedItems(GetListView1(Me))) = 0 Then
                Exit Sub
            End If
            ' Subitem 0 of a ListViewItem holds the item's own text, so this is the main column of
            ' the first selected row.
            Dim itemText As String = CStr(GetSubItemText(GetSubItemAt(GetSubItems(GetSelectedItemAt(GetSelectedItems(GetListView1(Me)), 0)), 0)))
            ' The prompt text is the name placed between two resource strings, joined by
            ' JoinThreeStrings.
            Using prompt As New PromptForm(CStr(JoinThreeStrings(LookupObject(47936), itemText, LookupObject(47950))), CStr(LookupObject(16034)))
                If ShowFormDialog(prompt) = DialogResult.OK Then
                    If CanProcessValue(itemText) Then
                        ' The worker flags are set again before every start. RunWorkerAsync throws
                        ' when the worker is already running, hence the IsBusy check; if it is
                        ' busy, no new run starts but the message below is still shown.
                        SetWorkerReportsProgress(LoadAuxData(Me), True)
                        SetWorkerSupportsCancellation(LoadAuxData(Me), True)
                        If Not IsWorkerBusy(LoadAuxData(Me)) Then
                            StartWorker(LoadAuxData(Me))
                        End If
                        Dim startedForm As New DraggableForm(CStr(LookupObject(47958)), CStr(LookupObject(3332)))
                        ShowFormDialog(startedForm)
                        startedForm.Dispose()
                    Else
                        Dim refusedForm As New DraggableForm(CStr(LookupObject(47972)), CStr(LookupObject(3332)))
                        ShowFormDialog(refusedForm)
                        refusedForm.Dispose()
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Aborts unless the Database3.MainForm selection dialog returns OK. It then reads a string
        ''' column through DatabaseHelper.ReadStringRows and applies each non-Nothing entry as
        ''' Category of the current detail record. The record is passed to IsValidEntry
        ''' (SaveEntityRecord) when IsEqualValue (SaveRecord) returns True for the name and
        ''' category, and to IsEmptyValue (InsertEntityRecord) otherwise.
        ''' </summary>
        Private Sub HandleSaveClick(sender As Object, e As EventArgs)
            Using selectForm As New Database3.MainForm()
                If Not ShowFormDialog(selectForm) = DialogResult.OK Then
                    Exit Sub
                End If
            End Using
            ' Resets the indicator's Value to 0, sets its caption, repaints it and shows it; the
            ' DoEvents call lets it appear before the loop starts.
            SetSessionLimit(ReadProgress(Me), 0L)
            SetSessionPath(ReadProgress(Me), LookupObject(47986))
            ForwardSessionReset(ReadProgress(Me))
            SetControlVisible(ReadProgress(Me), True)
            ProcessPendingEvents()
            ' The same info instance is reused for every row, and only Category changes per row. Every
            ' IsValidEntry or IsEmptyValue call therefore receives that one object.
            Dim info As New cq.DetailInfo()
            ' The instance created on the line above is replaced here, so rows are processed
            ' against the detail held in AppState. This cast sits before the Try, so a failure
            ' here is not handled by the catch below.
            info = CType(AppState.CurrentDetail, cq.DetailInfo)
            ' The loop bound comes from rows.Length as it stands after ReadStringRows returns.
            Dim rows(0) As String
            DatabaseHelper.ReadStringRows(rows)
            Try
                For j As Integer = 0 To rows.Length - 1
                    ProcessPendingEvents()
                    info.Category = rows(j)
                    ' Entries that are Nothing are skipped; empty strings are still processed.
                    If info.Category IsNot Nothing Then
                        If IsEqualValue(info.Name, info.Category) Then
                            IsValidEntry(info)
                        Else
                            IsEmptyValue(info)
                        End If
                    End If
                Next
                ' Keeps the detail's Name after all rows are handled, then starts
                ' BackgroundWorker1 the same way as the load handler.
                _cachedValue = info.Name
                SetWorkerReportsProgress(LoadAuxData(Me), True)
                SetWorkerSupportsCancellation(LoadAuxData(Me), True)
                If Not IsWorkerBusy(LoadAuxData(Me)) Then
                    StartWorker(LoadAuxData(Me))
                End If
                SetControlVisible(ReadProgress(Me), False)
                Dim doneForm As New DraggableForm(CStr(LookupObject(48022)), CStr(LookupObject(3332)))
                FocusControl(Me)
                ShowFormDialog(doneForm)
                doneForm.Dispose()
            Catch ex As Exception
                SetControlVisible(ReadProgress(Me), False)
                Dim errorForm As New DraggableForm(CStr(LookupObject(48042)), CStr(LookupObject(3332)))
                FocusControl(Me)
                ShowFormDialog(errorForm)
                errorForm.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' Lets the user pick a spreadsheet and, if it loads into the grid, shows the row count. It
        ''' then runs the same header check and import as the drop handler.
        ''' </summary>
        Private Sub HandleBrowseClick(sender As Object, e As EventArgs)
            Dim openfile As New OpenFileDialog()
            SetFileFilter(openfile, LookupObject(26552))
            ' FilterIndex is 1-based, so 2 preselects the second description and pattern pair of
            ' the filter string.
            SetFilterIndex(openfile, 2)
            ' RestoreDirectory puts the process's current directory back after the dialog closes.
            SetRestoreDirectory(openfile, True)
            If ShowFileDialog(openfile) = DialogResult.OK Then
                If CompareValues(ReadDataGrid(Me), GetFileName(openfile)) Then
                    SetLabelText(ReadLabelFour(Me), ConvertIntToString(GetRowCount(ReadDataGrid(Me))))
                    ' A failed header check only warns. The grid keeps the loaded rows and Label4
                    ' still shows their count.
                    If Not IsReady(Me) Then
                        Dim warnForm As New DraggableForm(CStr(LookupObject(26634)), CStr(LookupObject(3332)))
                        ShowFormDialog(warnForm)
                        warnForm.Dispose()
                    Else
                        RefreshState(Me)
                    End If
                End If
            End If
            openfile.Dispose()
        End Sub

        ''' <summary>
        ''' Returns True only when the headers of columns 0 through 9 exactly match ten resource
        ''' strings in that order. The comparison is binary, so case matters. AndAlso stops at the
        ''' first mismatch. With only nine columns, index 9 makes the collection throw
        ''' ArgumentOutOfRangeException, which the catch turns into False. Columns after the tenth
        ''' are never checked.
        ''' </summary>
        Private Function ValidateInputs() As Boolean
            Dim result As Boolean = False
            Try
                If CompareStrings(GetHeaderText(GetColumnAt(GetColumns(ReadDataGrid(Me)), 0)), LookupObject(10892), False) = 0 AndAlso
                    CompareStrings(GetHeaderText(GetColumnAt(GetColumns(ReadDataGrid(Me)), 1)), LookupObject(47764), False) = 0 AndAlso
                    CompareStrings(GetHeaderText(GetColumnAt(GetColumns(ReadDataGrid(Me)), 2)), LookupObject(10864), False) = 0 AndAlso
                    CompareStrings(GetHeaderText(GetColumnAt(GetColumns(ReadDataGrid(Me)), 3)), LookupObject(50026), False) = 0 AndAlso
                    CompareStrings(GetHeaderText(GetColumnAt(GetColumns(ReadDataGrid(Me)), 4)), LookupObject(49936), False) = 0 AndAlso
                    CompareStrings(GetHeaderText(GetColumnAt(GetColumns(ReadDataGrid(Me)), 5)), LookupObject(24738), False) = 0 AndAlso
                    CompareStrings(GetHeaderText(GetColumnAt(GetColumns(ReadDataGrid(Me)), 6)), LookupObject(49848), False) = 0 AndAlso
                    CompareStrings(GetHeaderText(GetColumnAt(GetColumns(ReadDataGrid(Me)), 7)), LookupObject(49836), False) = 0 AndAlso
                    CompareStrings(GetHeaderText(GetColumnAt(GetColumns(ReadDataGrid(Me)), 8)), LookupObject(49824), False) = 0 AndAlso
                    CompareStrings(GetHeaderText(GetColumnAt(GetColumns(ReadDataGrid(Me)), 9)), LookupObject(49812), False) = 0 Then
                    result = True
                End If
            Catch ex As Exception
                result = False
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Exports the grid through ExportHelper.ExportGridWithDialog with two resource strings and
        ''' shows a confirmation only when that call returns True. A False result shows nothing.
        ''' </summary>
        Private Sub CheckControlState(sender As Object, e As EventArgs)
            If ExportHelper.ExportGridWithDialog(ReadDataGrid(Me), CStr(LookupObject(26216)), CStr(LookupObject(3540))) Then
                Dim doneForm As New DraggableForm(CStr(LookupObject(26228)), CStr(LookupObject(3332)))
                ShowFormDialog(doneForm)
                doneForm.Dispose()
            End If
        End Sub

        ''' <summary>
        ''' Only file-list data gets the Move effect. Any other data gets None, which shows the
        ''' no-drop cursor and keeps DragDrop from being raised.
        ''' </summary>
        Private Sub HandleDragEnter(sender As Object, e As DragEventArgs)
            ' True when the dragged data has no FileDrop format.
            Dim b的 As Boolean = Not e.Data.GetDataPresent(DataFormats.FileDrop) = True
            If b的 Then
                e.Effect = DragDropEffects.None
            Else
                e.Effect = DragDropEffects.Move
            End If
        End Sub

        ''' <summary>
        ''' Accepts exactly one dropped file; dropping two or more returns silently. It then repeats
        ''' the browse handler's steps: load the grid, show the row count, check the headers and run
        ''' the import.
        ''' </summary>
        Private Sub HandleDragDrop(sender As Object, e As DragEventArgs)
            Dim filePath As String()
            ' FileDrop data is an array of full paths. Assigning the Object from GetData straight
            ' to String() relies on implicit late-bound conversion.
            filePath =
                e.Data.GetData(DataFormats.FileDrop, False)
            If filePath.Length > 1 Then Exit Sub
            ' When the load fails, the label and the database are left unchanged.
            If Not CompareValues(ReadDataGrid(Me), filePath(0)) Then
                Exit Sub
            End If
            SetLabelText(ReadLabelFour(Me), ConvertIntToString(GetRowCount(ReadDataGrid(Me))))
            If Not IsReady(Me) Then
                Dim warnForm As New DraggableForm(CStr(LookupObject(26634)), CStr(LookupObject(3332)))
                ShowFormDialog(warnForm)
                warnForm.Dispose()
            Else
                RefreshState(Me)
            End If
        End Sub

        ''' <summary>
        ''' Imports every grid row into the database. It clears column 0 of each row, asks for
        ''' confirmation, then builds a fresh DetailInfo from columns 1 to 9. Each row is saved or
        ''' inserted according to IsWithinRange and the one-time user confirmation. Return values of
        ''' the database calls are ignored, so the final message appears whatever happened to
        ''' individual rows.
        ''' </summary>
        Private Sub ReadRecordFromForm()
            Dim info As cq.DetailInfo
            Dim asked As Boolean
            Dim accepted As Boolean
            For row As Integer = 0 To GetRowCount(ReadDataGrid(Me)) - 1
                ProcessPendingEvents()
                ' Column 0 is cleared before the start prompt, so it is emptied even when the user
                ' then cancels.
                SetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), row)), 0), "")
            Next
            Using startPrompt As New PromptForm(CStr(LookupObject(48056)), CStr(LookupObject(16034)))
                If Not ShowFormDialog(startPrompt) = DialogResult.OK Then
                    Exit Sub
                End If
            End Using
            SetSessionLimit(ReadProgress(Me), 0L)
            SetSessionPath(ReadProgress(Me), LookupObject(48092))
            ForwardSessionReset(ReadProgress(Me))
            SetControlVisible(ReadProgress(Me), True)
            asked = False
            accepted = False
            For j As Integer = 0 To GetRowCount(ReadDataGrid(Me)) - 1
                ProcessPendingEvents()
                ' Unlike the save handler, each row gets its own new instance, so values never
                ' leak from one row to the next.
                info = New cq.DetailInfo()
                ' Each field is read in its own Try, so a bad cell only defaults that one field.
                ' Text fields fall back to an empty string and numbers to 0.0.
                Try
                    info.Name = ConvertToText(GetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), j)), 1)))
                Catch ex As Exception
                    info.Name = ""
                End Try
                Try
                    info.Category = ConvertToText(GetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), j)), 2)))
                Catch ex As Exception
                    info.Category = ""
                End Try
                Try
                    ' ConvertToDouble uses Val, which reads leading digits and stops at the first
                    ' character it cannot use. "12.5kg" gives 12.5 and "abc" gives 0, both without
                    ' an exception.
                    info.MinValue = ConvertToDouble(GetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), j)), 3)))
                Catch ex As Exception
                    info.MinValue = 0.0
                End Try
                Try
                    info.MaxValue = ConvertToDouble(GetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), j)), 4)))
                Catch ex As Exception
                    info.MaxValue = 0.0
                End Try
                Try
                    info.Rate = ConvertToDouble(GetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), j)), 5)))
                Catch ex As Exception
                    info.Rate = 0.0
                End Try
                Try
                    info.Condition = ConvertToText(GetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), j)), 6)))
                Catch ex As Exception
                    ' Condition falls back to a resource string rather than an empty string.
                    info.Condition = LookupObject(12904)
                End Try
                Try
                    info.BaseFee = ConvertToDouble(GetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), j)), 7)))
                Catch ex As Exception
                    info.BaseFee = 0.0
                End Try
                Try
                    info.ExtraFee = ConvertToDouble(GetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), j)), 8)))
                Catch ex As Exception
                    info.ExtraFee = 0.0
                End Try
                Try
                    info.ExtraUnit = ConvertToDouble(GetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), j)), 9)))
                Catch ex As Exception
                    info.ExtraUnit = 0.0
                End Try
                ' The indicator caption shows the row's name and category with a resource
                ' separator between them.
                SetSessionPath(ReadProgress(Me), ConcatFourStrings(LookupObject(48116), info.Name, LookupObject(4334), info.Category))
                ' Rows whose name is empty are skipped entirely. CompareString treats Nothing as
                ' an empty string, so Nothing names are skipped too.
                If CompareStrings(info.Name, "", False) <> 0 Then
                    ' The confirmation is asked at most once, on the first row whose code is a
                    ' placeholder, and its answer applies to every later row.
                    If Not asked Then
                        If IsPlaceholder(info.Name) Then
                            Using confirmPrompt As New PromptForm(CStr(LookupObject(48136)), CStr(LookupObject(16034)))
                                If ShowFormDialog(confirmPrompt) = DialogResult.OK Then
                                    accepted = True
                                Else
                                    accepted = False
                                End If
                            End Using
                            asked = True
                        End If
                    End If
                    ' When IsWithinRange (SaveRecordWithRange) returns True, the row goes to
                    ' IsValidEntry only if the user accepted; otherwise it goes to IsEmptyValue
                    ' (InsertEntityRecord). If no row ever triggers the prompt, accepted stays
                    ' False and no row reaches IsValidEntry. Example: row A passes the range check
                    ' before any prompt and is dropped. Row B raises the prompt and the user
                    ' answers OK. Row C then passes the range check and is saved.
                    If IsWithinRange(info.Name, info.Category, info.MinValue, info.MaxValue) Then
                        If accepted Then
                            IsValidEntry(info)
                        End If
                    Else
                        IsEmptyValue(info)
                    End If
                End If
            Next
            ' Hides the indicator and starts BackgroundWorker1 if idle, the same way as the other
            ' handlers.
            SetControlVisible(ReadProgress(Me), False)
            SetWorkerReportsProgress(LoadAuxData(Me), True)
            SetWorkerSupportsCancellation(LoadAuxData(Me), True)
            If Not IsWorkerBusy(LoadAuxData(Me)) Then
                StartWorker(LoadAuxData(Me))
            End If
            Dim doneForm As New DraggableForm(CStr(LookupObject(48168)), CStr(LookupObject(3332)))
            ShowFormDialog(doneForm)
            doneForm.Dispose()
        End Sub

        ''' <summary>
        ''' Each of the five command handlers sends its own resource string through SendKeys.Send,
        ''' which types into whichever window is active at that moment.
        ''' </summary>
        Private Sub ExecuteCommand1(sender As Object, e As EventArgs)
            SendKeystrokes(LookupObject(23744))
        End Sub

        Private Sub ExecuteCommand2(sender As Object, e As EventArgs)
            SendKeystrokes(LookupObject(23752))
        End Sub

        Private Sub ExecuteCommand3(sender As Object, e As EventArgs)
            SendKeystrokes(LookupObject(23760))
        End Sub

        Private Sub ExecuteCommand4(sender As Object, e As EventArgs)
            SendKeystrokes(LookupObject(23768))
        End Sub

        Private Sub ExecuteCommand5(sender As Object, e As EventArgs)
            SendKeystrokes(LookupObject(23776))
        End Sub

        ''' <summary>
        ''' Casts both arguments, so a target that is not a Form, or a handler of another delegate
        ''' type, throws InvalidCastException.
        ''' </summary>
        Friend Shared Sub AddFormClosingHandler(target As Object, handler As Object)
            AddHandler DirectCast(target, Form).FormClosing, DirectCast(handler, FormClosingEventHandler)
        End Sub
        ''' <summary>
        ''' Every user-visible text in this file comes from ResourceLookup by numeric id. It is
        ''' returned as Object, which is why callers wrap it in CStr.
        ''' </summary>
        Friend Shared Function LookupObject(id As Integer) As Object
            Return Localization3.ResourceLookup.GetString(id)
        End Function
        Friend Shared Function GetDataSource() As Object
            Return Application.OpenForms
        End Function
        ''' <summary>
        ''' Returns the first open form of that type, or Nothing when none is open.
        ''' </summary>
        Friend Shared Function GetBillingModule(forms As Object) As Object
            Return CType(forms, FormCollection).OfType(Of App.Ui.快递出账易综合版)().FirstOrDefault()
        End Function
        ''' <summary>
        ''' These four helpers are named apart from what they do. UpdateItem adds a progress
        ''' handler, DeleteItem adds a status handler, AddItem removes a progress handler and
        ''' RemoveItem removes a status handler, so pair them by the EventHub call, not by name.
        ''' </summary>
        Friend Shared Sub ForwardUpdateItem(hub As Object, handler As Object)
            CType(hub, Global.Events.EventHub).AddProgressHandler(CType(handler, Global.Events.EventHub.ProgressHandler))
        End Sub
        Friend Shared Sub ForwardDeleteItem(hub As Object, handler As Object)
            CType(hub, Global.Events.EventHub).AddStatusHandler(CType(handler, Global.Events.EventHub.StringEventHandler))
        End Sub
        Friend Shared Sub ForwardAddItem(hub As Object, handler As Object)
            CType(hub, Global.Events.EventHub).RemoveProgressHandler(CType(handler, Global.Events.EventHub.ProgressHandler))
        End Sub
        Friend Shared Sub ForwardRemoveItem(hub As Object, handler As Object)
            CType(hub, Global.Events.EventHub).RemoveStatusHandler(CType(handler, Global.Events.EventHub.StringEventHandler))
        End Sub
        ''' <summary>
        ''' Refresh repaints at once, while Invalidate below only queues a repaint for the message
        ''' loop.
        ''' </summary>
        Friend Shared Sub InvokeRefreshView(f As MainForm)
            f.Refresh()
        End Sub
        Friend Shared Sub InvokeResetView(f As MainForm)
            f.Invalidate()
        End Sub
        ''' <summary>
        ''' These four return BackgroundWorker1 to BackgroundWorker4. LoadAuxData's worker is the
        ''' one every handler above starts.
        ''' </summary>
        Friend Shared Function LoadAuxData(f As MainForm) As System.ComponentModel.BackgroundWorker
            Return f.BackgroundWorker1
        End Function
        Friend Shared Function GetSummaryItems(f As MainForm) As System.ComponentModel.BackgroundWorker
            Return f.BackgroundWorker2
        End Function
        Friend Shared Function GetDetailSource(f As MainForm) As System.ComponentModel.BackgroundWorker
            Return f.BackgroundWorker3
        End Function
        Friend Shared Function GetUserState(f As MainForm) As System.ComponentModel.BackgroundWorker
            Return f.BackgroundWorker4
        End Function
        Friend Shared Function ReadDataGrid(f As MainForm) As DataGridView
            Return f.DataGridView1
        End Function
        Friend Shared Function ReadLabelFour(f As MainForm) As Label
            Return f.Label4
        End Function
        Friend Shared Function ReadProgress(f As MainForm) As Utilities2.ProgressIndicator
            Return f.ProgressIndicator1
        End Function
        Friend Shared Function ReadPanelFive(f As MainForm) As Panel
            Return f.Panel5
        End Function
        Friend Shared Function GetListView1(f As MainForm) As ListView
            Return f.ListView1
        End Function
        Friend Shared Function ReadTextBoxOne(f As MainForm) As TextBox
            Return f.TextBox1
        End Function
        Friend Shared Function GetTextBox2(f As MainForm) As TextBox
            Return f.TextBox2
        End Function
        Friend Shared Function GetTextBox3(f As MainForm) As TextBox
            Return f.TextBox3
        End Function
        Friend Shared Function GetTextBox4(f As MainForm) As TextBox
            Return f.TextBox4
        End Function
        Friend Shared Function GetTextBox5(f As MainForm) As TextBox
            Return f.TextBox5
        End Function
        ''' <summary>
        ''' Returns ComboBox2, not a TextBox, despite its name.
        ''' </summary>
        Friend Shared Function ReadTextBoxSix(f As MainForm) As ComboBox
            Return f.ComboBox2
        End Function
        Friend Shared Function ReadTextBoxSeven(f As MainForm) As TextBox
            Return f.TextBox7
        End Function
        Friend Shared Function ReadTextBoxEight(f As MainForm) As TextBox
            Return f.TextBox8
        End Function
        Friend Shared Function ReadTextBoxNine(f As MainForm) As TextBox
            Return f.TextBox9
        End Function
        Friend Shared Function ReadComboBox(f As MainForm) As ComboBox
            Return f.ComboBox1
        End Function
        ''' <summary>
        ''' FindForm returns Nothing when the host is not placed on a form, and that Nothing is what
        ''' InitProgress then receives.
        ''' </summary>
        Friend Shared Sub SetSessionValue(progress As Utilities2.ProgressIndicator, host As Control)
            progress.InitProgress(host.FindForm())
        End Sub
        ''' <summary>
        ''' Sets the indicator's Value, not a limit; the handlers above pass 0 to reset it.
        ''' SetSessionName sets ProgressText and SetSessionPath sets Text.
        ''' </summary>
        Friend Shared Sub SetSessionLimit(progress As Utilities2.ProgressIndicator, value As Long)
            progress.Value = value
        End Sub
        Friend Shared Sub SetSessionName(progress As Utilities2.ProgressIndicator, text As Object)
            progress.ProgressText = CStr(text)
        End Sub
        Friend Shared Sub SetSessionPath(progress As Utilities2.ProgressIndicator, text As Object)
            progress.Text = CStr(text)
        End Sub
        Friend Shared Sub ForwardSessionReset(progress As Utilities2.ProgressIndicator)
            progress.Refresh()
        End Sub
        Friend Shared Function GetCaptionGradientColor() As System.Drawing.Color
            Return System.Drawing.SystemColors.GradientActiveCaption
        End Function
        Friend Shared Function GetDefaultHighlightColor() As System.Drawing.Color
            Return System.Drawing.SystemColors.Highlight
        End Function
        Friend Shared Function GetComputedTotal(f As MainForm) As cq.DetailInfo
            Return f.BuildItemRecord()
        End Function
        Friend Shared Sub ProcessRecord(f As MainForm, k As cq.DetailInfo)
            f.FillControlsFromRecord(k)
        End Sub
        ''' <summary>
        ''' IsReady runs the header check and RefreshState runs the whole row import, so the browse
        ''' and drop handlers reach both through these two.
        ''' </summary>
        Friend Shared Function IsReady(f As MainForm) As Boolean
            Return f.ValidateInputs()
        End Function
        Friend Shared Sub RefreshState(f As MainForm)
            f.ReadRecordFromForm()
        End Sub
        ''' <summary>
        ''' This handler first passes sender through ConvertAmount (DatabaseHelper.GetDataTable),
        ''' while the row handler below casts sender straight to DataTable.
        ''' </summary>
        Private Sub HandleTableChanged(sender As Object, e As EventArgs)
            ShowResults(ConvertAmount(sender), e)
        End Sub
        Private Sub HandleTableRowChanged(sender As Object, e As EventArgs)
            ShowResults(CType(sender, DataTable), e)
        End Sub
        ''' <summary>
        ''' DoWork body for a worker. The results go into fields for later use instead of into
        ''' controls. Both fetch methods write the same _hasMore and _pendingState, so whichever
        ''' finishes last determines what they hold.
        ''' </summary>
        Private Sub FetchList(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
            Dim rows(0) As String
            _hasMore = DataAccess7.DatabaseHelper.ReadStringColumn(rows)
            _pendingState = rows
        End Sub
        Private Sub FetchSummary(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
            Dim rows(0) As String
            ' Unlike FetchList, this passes TextBox2's current text as the argument to the read.
            _hasMore = DataAccess7.DatabaseHelper.ReadStringColumnWithArg(rows, GetTextBox2(Me).Text)
            _pendingState = rows
        End Sub
        Friend Shared Function ConvertAmount(key As Object) As DataTable
            Return DataAccess7.DatabaseHelper.GetDataTable(key)
        End Function
        ''' <summary>
        ''' The wrappers from here on only return the Boolean of the DatabaseHelper method each one
        ''' calls. Read that method's name, not the wrapper's, to know the operation, for example
        ''' CanProcessValue removes a record and IsPlaceholder checks that one exists.
        ''' </summary>
        Friend Shared Function IsValidLong(id As Long) As Boolean
            Return DataAccess7.DatabaseHelper.HasRecordForId(id)
        End Function
        Friend Shared Function IsValidValue(k As cq.DetailInfo) As Boolean
            Return DataAccess7.DatabaseHelper.UpdateEntityRecord(k)
        End Function
        Friend Shared Function IsWithinRange(name As String, category As String, low As Double, high As Double) As Boolean
            Return DataAccess7.DatabaseHelper.SaveRecordWithRange(name, category, low, high)
        End Function
        Friend Shared Function IsEmptyValue(k As cq.DetailInfo) As Boolean
            Return DataAccess7.DatabaseHelper.InsertEntityRecord(k)
        End Function
        Friend Shared Function IsEqualValue(name As String, category As String) As Boolean
            Return DataAccess7.DatabaseHelper.SaveRecord(name, category)
        End Function
        Friend Shared Function IsLessValue(name As String, category As String) As Boolean
            Return DataAccess7.DatabaseHelper.RunNamedQuery(name, category)
        End Function
        Friend Shared Function CanProcessValue(name As String) As Boolean
            Return DataAccess7.DatabaseHelper.RemoveRecord(name)
        End Function
        Friend Shared Function IsValidEntry(k As cq.DetailInfo) As Boolean
            Return DataAccess7.DatabaseHelper.SaveEntityRecord(k)
        End Function
        Friend Shared Function IsPlaceholder(name As String) As Boolean
            Return DataAccess7.DatabaseHelper.CheckRecordExists(name)
        End Function
        ''' <summary>
        ''' Loads the spreadsheet at the given path into the grid and returns whether that
        ''' succeeded; nothing is compared.
        ''' </summary>
        Friend Shared Function CompareValues(grid As DataGridView, path As String) As Boolean
            Return ExportHelper.LoadExcelIntoGrid(grid, path)
        End Function
        Friend Shared Function GetSelectedItems(list As ListView) As ListView.SelectedListViewItemCollection
            Return list.SelectedItems
        End Function
        Friend Shared Function GetSelectedCount(items As ListView.SelectedListViewItemCollection) As Integer
            Return items.Count
        End Function
        Friend Shared Function GetSelectedItemAt(items As ListView.SelectedListViewItemCollection, index As Integer) As ListViewItem
            Return items(index)
        End Function
        Friend Shared Function GetSubItems(item As ListViewItem) As ListViewItem.ListViewSubItemCollection
            Return item.SubItems
        End Function
        Friend Shared Function GetSubItemAt(items As ListViewItem.ListViewSubItemCollection, index As Integer) As ListViewItem.ListViewSubItem
            Return items(index)
        End Function
        Friend Shared Function GetSubItemText(item As ListViewItem.ListViewSubItem) As String
            Return item.Text
        End Function
        ''' <summary>
        ''' CStr(Nothing) yields Nothing and &amp; treats Nothing as empty, so a missing resource
        ''' simply drops out of the joined text.
        ''' </summary>
        Friend Shared Function JoinThreeStrings(a As Object, b As Object, c As Object) As String
            Return CStr(a) & CStr(b) & CStr(c)
        End Function
        Friend Shared Function ConcatFourStrings(a As Object, b As Object, c As Object, d As Object) As String
            Return CStr(a) & CStr(b) & CStr(c) & CStr(d)
        End Function
        ''' <summary>
        ''' A form shown modally is not disposed when it closes, which is why the callers above
        ''' dispose each message form themselves.
        ''' </summary>
        Friend Shared Function ShowFormDialog(f As Form) As DialogResult
            Return f.ShowDialog()
        End Function
        Friend Shared Function ShowFileDialog(d As OpenFileDialog) As DialogResult
            Return d.ShowDialog()
        End Function
        Friend Shared Sub SetWorkerReportsProgress(w As System.ComponentModel.BackgroundWorker, value As Boolean)
            w.WorkerReportsProgress = value
        End Sub
        Friend Shared Sub SetWorkerSupportsCancellation(w As System.ComponentModel.BackgroundWorker, value As Boolean)
            w.WorkerSupportsCancellation = value
        End Sub
        Friend Shared Function IsWorkerBusy(w As System.ComponentModel.BackgroundWorker) As Boolean
            Return w.IsBusy
        End Function
        Friend Shared Sub StartWorker(w As System.ComponentModel.BackgroundWorker)
            w.RunWorkerAsync()
        End Sub
        Friend Shared Sub SetControlVisible(c As Control, value As Boolean)
            c.Visible = value
        End Sub
        ''' <summary>
        ''' Runs every queued window message, so clicks made during a long loop can re-enter
        ''' handlers before the loop ends.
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
        Friend Shared Function GetFileName(d As FileDialog) As String
            Return d.FileName
        End Function
        Friend Shared Sub SetLabelText(l As Label, text As String)
            l.Text = text
        End Sub
        Friend Shared Function ConvertIntToString(value As Integer) As String
            Return CStr(value)
        End Function
        Friend Shared Function GetRowCount(grid As DataGridView) As Integer
            Return grid.RowCount
        End Function
        ''' <summary>
        ''' With textCompare False the comparison is binary and ordinal; it returns 0 on equality
        ''' and treats Nothing as equal to an empty string.
        ''' </summary>
        Friend Shared Function CompareStrings(a As Object, b As Object, textCompare As Boolean) As Integer
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(a), CStr(b), textCompare)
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
        Friend Shared Function GetRowAt(rows As DataGridViewRowCollection, index As Integer) As DataGridViewRow
            Return rows(index)
        End Function
        Friend Shared Function GetCells(row As DataGridViewRow) As DataGridViewCellCollection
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
        Friend Shared Function ConvertToText(value As Object) As String
            Return CStr(value)
        End Function
        ''' <summary>
        ''' Val parses leading numeric text only: " 42 units" gives 42, "1,5" gives 1, and text with
        ''' no leading number gives 0.
        ''' </summary>
        Friend Shared Function ConvertToDouble(value As Object) As Double
            Return Val(value)
        End Function
        ''' <summary>
        ''' SendKeys.Send needs a running message loop and sends to the active window, so the result
        ''' depends on which window has focus.
        ''' </summary>
        Friend Shared Sub SendKeystrokes(keys As Object)
            SendKeys.Send(CStr(keys))
        End Sub
    End Class
End Namespace
