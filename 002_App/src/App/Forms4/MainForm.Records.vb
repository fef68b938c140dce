' Handles the form's list, key, mouse and button events, and starts background workers for them.
' Each handler sets the worker flags and checks IsBusy before RunWorkerAsync, so a request made
' while that worker is still running is dropped, not queued. _cachedValue carries a name from the
' UI handlers to PrepareWork, which hands it back to the UI thread through Invoke. Completion
' handlers either rebuild the list from _pendingState or hide the progress control. Record fields
' are copied between the text boxes and a cq.DetailInfo in both directions, with _elapsedTicks
' holding the Id between the two copies.
Namespace App.Forms4
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the list and refills it from _pendingState only when _hasMore is set. Then it starts
    ''' the GetDetailSource worker, so one load leads into a second one.
    ''' </summary>
    Private Sub OnRowsFilled(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        GetListView1(Me).Items.Clear()
        If _hasMore Then
            ' UBound on dimension 1 gives the last index, so three entries make i run 0 to 2.
            ' _pendingState must be an Object array of strings, because both DirectCasts throw
            ' InvalidCastException on any other type.
            For i As Long = 0 To UBound(_pendingState, 1)
                Dim k As New ListViewItem(DirectCast(DirectCast(_pendingState, Object())(CInt(i)), String))
                GetListView1(Me).Items.Add(k)
            Next
        End If
        ' The flags are set again on every call before the start. If the worker is still busy,
        ' this refresh is skipped.
        GetDetailSource(Me).WorkerReportsProgress = True
        GetDetailSource(Me).WorkerSupportsCancellation = True
        If Not GetDetailSource(Me).IsBusy Then
            GetDetailSource(Me).RunWorkerAsync()
        End If
    End Sub

    Private Sub HandleKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Chr(13) is Enter. Any other key falls through without being marked handled.
        If e.KeyChar = Chr(13) Then
            ' An empty second text box picks the LoadAuxData worker, after a session value is
            ' copied from the progress control's panel. Any text picks GetSummaryItems instead.
            If GetTextBox2(Me).Text = "" Then
                SetSessionValue(ReadProgress(Me), ReadPanelFive(Me))
                LoadAuxData(Me).WorkerReportsProgress = True
                LoadAuxData(Me).WorkerSupportsCancellation = True
                If Not LoadAuxData(Me).IsBusy Then
                    LoadAuxData(Me).RunWorkerAsync()
                End If
            Else
                GetSummaryItems(Me).WorkerReportsProgress = True
                GetSummaryItems(Me).WorkerSupportsCancellation = True
                If Not GetSummaryItems(Me).IsBusy Then
                    GetSummaryItems(Me).RunWorkerAsync()
                End If
            End If
            ' Marks Enter as handled so the control does no further processing of that keystroke.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Does the same list refill as OnRowsFilled but starts no further worker.
    ''' </summary>
    Private Sub OnRowsLoaded(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        GetListView1(Me).Items.Clear()
        If _hasMore Then
            For i As Long = 0 To UBound(_pendingState, 1)
                Dim k As New ListViewItem(DirectCast(DirectCast(_pendingState, Object())(CInt(i)), String))
                GetListView1(Me).Items.Add(k)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only the first selected item's first subitem is read. With no selection, nothing happens.
    ''' </summary>
    Private Sub OnItemMouseSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If GetListView1(Me).SelectedItems.Count <> 0 Then
            _cachedValue = GetListView1(Me).SelectedItems(0).SubItems(0).Text
            GetDetailSource(Me).WorkerReportsProgress = True
            GetDetailSource(Me).WorkerSupportsCancellation = True
            If Not GetDetailSource(Me).IsBusy Then
                ' The progress control is reset and shown only on the path that really starts the
                ' worker. This way a skipped request never leaves it visible with no completion
                ' event to hide it.
                SetSessionLimit(ReadProgress(Me), 0L)
                SetSessionPath(ReadProgress(Me), LookupObject(47868))
                ForwardSessionReset(ReadProgress(Me))
                ReadProgress(Me).Visible = True
                GetDetailSource(Me).RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This runs on the worker thread, so the handler is marshalled to the UI thread with Invoke,
    ''' which blocks until it returns. The value goes to the EventHandler as its sender argument.
    ''' </summary>
    Private Sub PrepareWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' A value that is empty or only spaces skips the Invoke, so HandleTableChanged is not
        ' called for it.
        If Trim(_cachedValue) <> "" Then
            Me.Invoke(New EventHandler(AddressOf HandleTableChanged), New Object() {_cachedValue, EventArgs.Empty})
        End If
    End Sub

    ''' <summary>
    ''' Runs after the worker ends, whether it finished normally, failed or was cancelled, because e
    ''' is not inspected.
    ''' </summary>
    Private Sub LockControlOnWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ReadProgress(Me).Visible = False
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the mouse selection, but it is gated on text box one being
    ''' non-empty and uses the GetUserState worker.
    ''' </summary>
    Private Sub OnStateUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ReadTextBoxOne(Me).Text <> "" Then
            GetUserState(Me).WorkerReportsProgress = True
            GetUserState(Me).WorkerSupportsCancellation = True
            If Not GetUserState(Me).IsBusy Then
                SetSessionLimit(ReadProgress(Me), 0L)
                SetSessionPath(ReadProgress(Me), LookupObject(47868))
                ForwardSessionReset(ReadProgress(Me))
                ReadProgress(Me).Visible = True
                GetUserState(Me).RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub BindLoadedHandler(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' The text is passed through ConvertAmount and given to HandleTableRowChanged as its
        ' sender. Invoke blocks, so the worker finishes only after that handler returns.
        Me.Invoke(New EventHandler(AddressOf HandleTableRowChanged), New Object() {ConvertAmount(ReadTextBoxOne(Me).Text), EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Hides the progress indicator started by OnStateUpdate, without checking e.
    ''' </summary>
    Private Sub UnlockControlOnDone(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ReadProgress(Me).Visible = False
    End Sub

    ''' <summary>
    ''' Val reads the leading number and never throws: "12.5kg" gives 12.5 and "abc" gives 0. Id is
    ''' taken from _elapsedTicks, not from a control.
    ''' </summary>
    Private Function BuildItemRecord() As cq.DetailInfo
        Dim k As New cq.DetailInfo()
        k.Name = ReadTextBoxOne(Me).Text
        k.Category = ReadComboBox(Me).Text
        k.MinValue = Val(GetTextBox3(Me).Text)
        k.MaxValue = Val(GetTextBox4(Me).Text)
        k.Rate = Val(GetTextBox5(Me).Text)
        k.Condition = ReadTextBoxSix(Me).Text
        k.BaseFee = Val(ReadTextBoxSeven(Me).Text)
        k.ExtraFee = Val(ReadTextBoxEight(Me).Text)
        k.ExtraUnit = Val(ReadTextBoxNine(Me).Text)
        k.Id = _elapsedTicks
        Return k
    End Function

    ''' <summary>
    ''' Copies each field the other way from BuildItemRecord, turning numbers back into text with
    ''' CStr.
    ''' </summary>
    Private Sub FillControlsFromRecord(ByVal k As cq.DetailInfo)
        ReadTextBoxOne(Me).Text = k.Name
        ReadComboBox(Me).Text = k.Category
        GetTextBox3(Me).Text = CStr(k.MinValue)
        GetTextBox4(Me).Text = CStr(k.MaxValue)
        GetTextBox5(Me).Text = CStr(k.Rate)
        ReadTextBoxSix(Me).Text = k.Condition
        ReadTextBoxSeven(Me).Text = CStr(k.BaseFee)
        ReadTextBoxEight(Me).Text = CStr(k.ExtraFee)
        ReadTextBoxNine(Me).Text = CStr(k.ExtraUnit)
        ' Keeps the record's Id so that a later BuildItemRecord returns it unchanged.
        _elapsedTicks = k.Id
    End Sub

    Private Sub OnValidateAndSave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim k As New cq.DetailInfo()
        ' The new instance is replaced at once by the result of GetComputedTotal. The cast throws
        ' if that result is not a cq.DetailInfo.
        k = DirectCast(GetComputedTotal(Me), cq.DetailInfo)
        ' Two checks run in order: the Id first, then the whole record. Only when both pass is the
        ' name stored and the worker started.
        If IsValidLong(k.Id) Then
            If IsValidValue(k) Then
                _cachedValue = k.Name
                GetDetailSource(Me).WorkerReportsProgress = True
                GetDetailSource(Me).WorkerSupportsCancellation = True
                If Not GetDetailSource(Me).IsBusy Then
                    GetDetailSource(Me).RunWorkerAsync()
                End If
                ' The dialog is modal and opens even if the worker was busy and did not start. A
                ' started worker runs while it is open.
                Dim doneForm As New App.Dialogs.DraggableForm(DirectCast(LookupObject(27674), String), DirectCast(LookupObject(3332), String))
                doneForm.ShowDialog()
            Else
                Dim invalidForm As New App.Dialogs.DraggableForm(DirectCast(LookupObject(27688), String), DirectCast(LookupObject(3332), String))
                invalidForm.ShowDialog()
            End If
        Else
            ' Both failure branches show the same message key, so the user cannot tell an Id
            ' failure from a record failure.
            Dim errorForm As New App.Dialogs.DraggableForm(DirectCast(LookupObject(27688), String), DirectCast(LookupObject(3332), String))
            errorForm.ShowDialog()
        End If
    End Sub

    Private Sub OnDeleteClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim k As New cq.DetailInfo()
        k = DirectCast(GetComputedTotal(Me), cq.DetailInfo)
        ' A blank name gives the dialog at the bottom. A name inside the range check gives its own
        ' dialog and stops there. Otherwise IsEmptyValue decides between starting LoadAuxData and
        ' an error dialog.
        If Trim(k.Name) <> "" Then
            If IsWithinRange(k.Name, k.Category, k.MinValue, k.MaxValue) Then
                Dim rangeForm As New App.Dialogs.DraggableForm(DirectCast(LookupObject(47896), String), DirectCast(LookupObject(3332), String))
                rangeForm.ShowDialog()
            Else
                If IsEmptyValue(k) Then
                    _cachedValue = k.Name
                    LoadAuxData(Me).WorkerReportsProgress = True
                    LoadAuxData(Me).WorkerSupportsCancellation = True
                    If Not LoadAuxData(Me).IsBusy Then
                        LoadAuxData(Me).RunWorkerAsync()
                    End If
                    Dim doneForm As New App.Dialogs.DraggableForm(DirectCast(LookupObject(34840), String), DirectCast(LookupObject(3332), String))
                    doneForm.ShowDialog()
                Else
                    Dim invalidForm As New App.Dialogs.DraggableForm(DirectCast(LookupObject(34854), String), DirectCast(LookupObject(3332), String))
                    invalidForm.ShowDialog()
                End If
            End If
        Else
            Dim emptyForm As New App.Dialogs.DraggableForm(DirectCast(LookupObject(23724), String), DirectCast(LookupObject(3332), String))
            emptyForm.ShowDialog()
        End If
    End Sub

    Private Sub OnConfirmAction(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim k As New cq.DetailInfo()
        k = DirectCast(GetComputedTotal(Me), cq.DetailInfo)
        ' The user is asked to confirm only when IsEqualValue passes. The prompt text is built
        ' from two looked-up strings with Name and Category between them.
        If IsEqualValue(k.Name, k.Category) Then
            Dim prompt As New App.Dialogs3.PromptForm(DirectCast(LookupObject(47922), String) & k.Name & DirectCast(LookupObject(4334), String) & k.Category, DirectCast(LookupObject(16034), String))
            ' Any result other than OK closes the prompt with no further action.
            If prompt.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If IsLessValue(k.Name, k.Category) Then
                    _cachedValue = k.Name
                    LoadAuxData(Me).WorkerReportsProgress = True
                    LoadAuxData(Me).WorkerSupportsCancellation = True
                    If Not LoadAuxData(Me).IsBusy Then
                        LoadAuxData(Me).RunWorkerAsync()
                    End If
                    Dim doneForm As New App.Dialogs.DraggableForm(DirectCast(LookupObject(25600), String), DirectCast(LookupObject(3332), String))
                    doneForm.ShowDialog()
                Else
                    ' The failure after confirming and the failed first check use the same message
                    ' key.
                    Dim failForm As New App.Dialogs.DraggableForm(DirectCast(LookupObject(25614), String), DirectCast(LookupObject(3332), String))
                    failForm.ShowDialog()
                End If
            End If
        Else
            Dim invalidForm As New App.Dialogs.DraggableForm(DirectCast(LookupObject(25614), String), DirectCast(LookupObject(3332), String))
            invalidForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Reads the current grid row, cells 0 to 9, into a record and passes it to ProcessRecord.
    ''' </summary>
    Private Sub ReadRowIntoRecord(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' The outer Try catches any failure here, such as CurrentCell being Nothing when there
            ' is no current cell. The event then ends silently.
            Dim row As Long = ReadDataGrid(Me).CurrentCell.RowIndex
            If Not (row < 0) Then
                Dim k As New cq.DetailInfo()
                ' Each cell has its own Try, so one unconvertible cell falls back to its default
                ' and the other fields are still read. For example, a DBNull Id makes CLng throw,
                ' so Id becomes 0.
                Try
                    k.Id = CLng(ReadDataGrid(Me).Rows(CInt(row)).Cells(0).Value)
                Catch ex As Exception
                    k.Id = 0
                End Try
                Try
                    k.Name = CStr(ReadDataGrid(Me).Rows(CInt(row)).Cells(1).Value)
                Catch ex As Exception
                    k.Name = ""
                End Try
                Try
                    k.Category = CStr(ReadDataGrid(Me).Rows(CInt(row)).Cells(2).Value)
                Catch ex As Exception
                    k.Category = ""
                End Try
                Try
                    k.MinValue = Val(ReadDataGrid(Me).Rows(CInt(row)).Cells(3).Value)
                Catch ex As Exception
                    k.MinValue = 0
                End Try
                Try
                    k.MaxValue = Val(ReadDataGrid(Me).Rows(CInt(row)).Cells(4).Value)
                Catch ex As Exception
                    k.MaxValue = 0
                End Try
                Try
                    k.Rate = Val(ReadDataGrid(Me).Rows(CInt(row)).Cells(5).Value)
                Catch ex As Exception
                    k.Rate = 0
                End Try
                Try
                    k.Condition = CStr(ReadDataGrid(Me).Rows(CInt(row)).Cells(6).Value)
                Catch ex As Exception
                    ' Condition falls back to a looked-up string rather than the empty string used
                    ' for Name and Category.
                    k.Condition = LookupObject(12904)
                End Try
                Try
                    k.BaseFee = Val(ReadDataGrid(Me).Rows(CInt(row)).Cells(7).Value)
                Catch ex As Exception
                    k.BaseFee = 0
                End Try
                Try
                    k.ExtraFee = Val(ReadDataGrid(Me).Rows(CInt(row)).Cells(8).Value)
                Catch ex As Exception
                    k.ExtraFee = 0
                End Try
                Try
                    k.ExtraUnit = Val(ReadDataGrid(Me).Rows(CInt(row)).Cells(9).Value)
                Catch ex As Exception
                    k.ExtraUnit = 0
                End Try
                ' Reached only for a row index of 0 or more, with every field filled, either read
                ' from the grid or defaulted.
                ProcessRecord(Me, k)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
