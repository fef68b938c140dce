Imports App.Dialogs
Imports App.Dialogs3
Imports App.Database
Imports Application2
Imports DataExport2

Namespace App.Forms4
    Partial Class MainForm
        Inherits Form

        Private Sub HandleLoadClick(sender As Object, e As EventArgs)
            ' Nothing happens when no list item is selected. Only the first selected item's first
            ' sub-item text is used.
            If GetSelectedCount(GetSelectedItems(GetListView1(Me))) = 0 Then
                Exit Sub
            End If
            Dim itemText As String = CStr(GetSubItemText(GetSubItemAt(GetSubItems(GetSelectedItemAt(GetSelectedItems(GetListView1(Me)), 0)), 0)))
            Dim prompt As New PromptForm(CStr(JoinThreeStrings(LookupObject(47936), itemText, LookupObject(47950))), CStr(LookupObject(16034)))
            If ShowFormDialog(prompt) = DialogResult.OK Then
                If CanProcessValue(itemText) Then
                    SetWorkerReportsProgress(LoadAuxData(Me), True)
                    SetWorkerSupportsCancellation(LoadAuxData(Me), True)
                    ' A running worker is not restarted, yet the started message below still
                    ' appears.
                    If Not IsWorkerBusy(LoadAuxData(Me)) Then
                        StartWorker(LoadAuxData(Me))
                    End If
                    Dim startedForm As New DraggableForm(CStr(LookupObject(47958)), CStr(LookupObject(3332)))
                    ShowFormDialog(startedForm)
                Else
                    Dim refusedForm As New DraggableForm(CStr(LookupObject(47972)), CStr(LookupObject(3332)))
                    ShowFormDialog(refusedForm)
                End If
            End If
        End Sub

        Private Sub HandleSaveClick(sender As Object, e As EventArgs)
            Dim selectForm As New Database3.MainForm()
            If Not ShowFormDialog(selectForm) = DialogResult.OK Then
                Exit Sub
            End If
            SetSessionLimit(ReadProgress(Me), 0L)
            SetSessionPath(ReadProgress(Me), LookupObject(47986))
            ForwardSessionReset(ReadProgress(Me))
            SetControlVisible(ReadProgress(Me), True)
            ProcessPendingEvents()
            ' The same info instance is reused for every row, and only Category changes per row. Every
            ' IsValidEntry or IsEmptyValue call therefore receives that one object.
            Dim info As New cq.DetailInfo()
            info = CType(AppState.dee, cq.DetailInfo)
            Dim rows(0) As String
            DatabaseHelper.ReadStringRows(rows)
            Try
                For j As Integer = 0 To rows.Length - 1
                    ProcessPendingEvents()
                    info.Category = rows(j)
                    ' Rows read as Nothing are skipped.
                    If info.Category IsNot Nothing Then
                        If IsEqualValue(info.Name, info.Category) Then
                            IsValidEntry(info)
                        Else
                            IsEmptyValue(info)
                        End If
                    End If
                Next
                ' Keeps the code from the loaded detail for later use, after all rows have been
                ' passed on.
                _cachedValue = info.Name
                SetWorkerReportsProgress(LoadAuxData(Me), True)
                SetWorkerSupportsCancellation(LoadAuxData(Me), True)
                If Not IsWorkerBusy(LoadAuxData(Me)) Then
                    StartWorker(LoadAuxData(Me))
                End If
                ' The progress control is hidden on both the success path and the error path
                ' before the message dialog opens.
                SetControlVisible(ReadProgress(Me), False)
                Dim doneForm As New DraggableForm(CStr(LookupObject(48022)), CStr(LookupObject(3332)))
                FocusControl(Me)
                ShowFormDialog(doneForm)
            Catch ex As Exception
                SetControlVisible(ReadProgress(Me), False)
                Dim errorForm As New DraggableForm(CStr(LookupObject(48042)), CStr(LookupObject(3332)))
                FocusControl(Me)
                ShowFormDialog(errorForm)
            End Try
        End Sub

        Private Sub HandleBrowseClick(sender As Object, e As EventArgs)
            Dim openfile As New OpenFileDialog()
            SetFileFilter(openfile, LookupObject(26552))
            SetFilterIndex(openfile, 2)
            SetRestoreDirectory(openfile, True)
            If ShowFileDialog(openfile) = DialogResult.OK Then
                ' The row-count label and the readiness check run only when CompareValues reports
                ' success for the chosen file.
                If CompareValues(ReadDataGrid(Me), GetFileName(openfile)) Then
                    SetLabelText(ReadLabelFour(Me), ConvertIntToString(GetRowCount(ReadDataGrid(Me))))
                    ' A file that loads but fails IsReady only shows a warning, and the grid keeps
                    ' what was loaded.
                    If Not IsReady(Me) Then
                        Dim warnForm As New DraggableForm(CStr(LookupObject(26634)), CStr(LookupObject(3332)))
                        ShowFormDialog(warnForm)
                    Else
                        RefreshState(Me)
                    End If
                End If
            End If
        End Sub

        Private Function ValidateInputs() As Boolean
            Dim result As Boolean = False
            Try
                ' The grid must have these ten headers, in this order, in columns 0 to 9. A grid
                ' with fewer columns throws on the index and ends up as False.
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

        Private Sub CheckControlState(sender As Object, e As EventArgs)
            ' The done message appears only when the export reports success; a cancelled or failed
            ' export shows nothing.
            If ExportHelper.ExportGridWithDialog(ReadDataGrid(Me), CStr(LookupObject(26216)), CStr(LookupObject(3540))) Then
                Dim doneForm As New DraggableForm(CStr(LookupObject(26228)), CStr(LookupObject(3332)))
                ShowFormDialog(doneForm)
            End If
        End Sub

        Private Sub HandleDragEnter(sender As Object, e As DragEventArgs)
            ' b的 is True when the drag carries no file list, and such drags are refused.
            Dim b的 As Boolean = Not e.Data.GetDataPresent(DataFormats.FileDrop) = True
            If b的 Then
                e.Effect = DragDropEffects.None
            Else
                e.Effect = DragDropEffects.Move
            End If
        End Sub

        Private Sub HandleDragDrop(sender As Object, e As DragEventArgs)
            Dim filePath As String()
            filePath =
                e.Data.GetData(DataFormats.FileDrop, False)
            ' Only a single dropped file is loaded; dropping several files does nothing.
            If filePath.Length > 1 Then Exit Sub
            If Not CompareValues(ReadDataGrid(Me), filePath(0)) Then
                Exit Sub
            End If
            SetLabelText(ReadLabelFour(Me), ConvertIntToString(GetRowCount(ReadDataGrid(Me))))
            If Not IsReady(Me) Then
                Dim warnForm As New DraggableForm(CStr(LookupObject(26634)), CStr(LookupObject(3332)))
                ShowFormDialog(warnForm)
            Else
                RefreshState(Me)
            End If
        End Sub

        ''' <summary>
        ''' Clears column 0 of every row before asking, so the column stays cleared even when the
        ''' user cancels the prompt.
        ''' </summary>
        Private Sub ReadRecordFromForm()
            Dim info As cq.DetailInfo
            Dim asked As Boolean
            Dim accepted As Boolean
            For row As Integer = 0 To GetRowCount(ReadDataGrid(Me)) - 1
                ProcessPendingEvents()
                SetCellValue(GetCellAt(GetCells(GetRowAt(GetGridRows(ReadDataGrid(Me)), row)), 0), "")
            Next
            Dim startPrompt As New PromptForm(CStr(LookupObject(48056)), CStr(LookupObject(16034)))
            If Not ShowFormDialog(startPrompt) = DialogResult.OK Then
                Exit Sub
            End If
            SetSessionLimit(ReadProgress(Me), 0L)
            SetSessionPath(ReadProgress(Me), LookupObject(48092))
            ForwardSessionReset(ReadProgress(Me))
            SetControlVisible(ReadProgress(Me), True)
            asked = False
            accepted = False
            ' Each row gets a fresh DetailInfo. A cell that fails to convert falls back to a
            ' default: "" for text, 0.0 for numbers, and the looked-up unit for column 6.
            For j As Integer = 0 To GetRowCount(ReadDataGrid(Me)) - 1
                ProcessPendingEvents()
                info = New cq.DetailInfo()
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
                SetSessionPath(ReadProgress(Me), ConcatFourStrings(LookupObject(48116), info.Name, LookupObject(4334), info.Category))
                ' Rows with an empty code are skipped entirely and go to neither IsValidEntry nor
                ' IsEmptyValue.
                If CompareStrings(info.Name, "", False) <> 0 Then
                    ' The confirmation is asked at most once, on the first row with a non-empty
                    ' code, and its answer applies to every later row. If that first code is not a
                    ' placeholder, no prompt is shown and accepted stays False.
                    If Not asked Then
                        If IsPlaceholder(info.Name) Then
                            Dim confirmPrompt As New PromptForm(CStr(LookupObject(48136)), CStr(LookupObject(16034)))
                            If ShowFormDialog(confirmPrompt) = DialogResult.OK Then
                                accepted = True
                            Else
                                accepted = False
                            End If
                        End If
                        asked = True
                    End If
                    ' Rows outside the range always go to IsEmptyValue, whatever the user
                    ' answered. Rows inside it reach IsValidEntry only when accepted is True.
                    If IsWithinRange(info.Name, info.Category, info.MinValue, info.MaxValue) Then
                        If accepted Then
                            IsValidEntry(info)
                        End If
                    Else
                        IsEmptyValue(info)
                    End If
                End If
            Next
            ' The worker starts only if it is not already busy, but the done message is shown
            ' either way.
            SetControlVisible(ReadProgress(Me), False)
            SetWorkerReportsProgress(LoadAuxData(Me), True)
            SetWorkerSupportsCancellation(LoadAuxData(Me), True)
            If Not IsWorkerBusy(LoadAuxData(Me)) Then
                StartWorker(LoadAuxData(Me))
            End If
            Dim doneForm As New DraggableForm(CStr(LookupObject(48168)), CStr(LookupObject(3332)))
            ShowFormDialog(doneForm)
        End Sub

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
        ''' DirectCast throws InvalidCastException when target is not a Form or handler is not a
        ''' FormClosingEventHandler.
        ''' </summary>
        Friend Shared Sub AddFormClosingHandler(target As Object, handler As Object)
            AddHandler DirectCast(target, Form).FormClosing, DirectCast(handler, FormClosingEventHandler)
        End Sub
    End Class
End Namespace
