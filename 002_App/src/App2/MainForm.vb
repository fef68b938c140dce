' Runs a form that loads rows into a grid, fills a list view from cached strings and edits one
' record, doing its slow work on several background workers. Event handlers pick a worker, turn on
' progress reporting and cancellation, and start it only when it is not busy. DoWork handlers pass
' their result to BindGridData through InvokeOnControl, and completion handlers hide the progress
' bar or rebuild the list view. Fields carry state between these steps: _lastText holds the key
' for a grid load, and _cachedState with _isInitialized supplies the list entries. Three key-press
' filters limit the numeric boxes, and a pair of snapshot methods copies the edit controls to and
' from a Calibration.Calibrator.
Imports System.ComponentModel

Namespace App2
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' _cachedState is read as a one-dimensional Object array whose elements are cast to String
        ''' when the list view is filled. It is read only while _isInitialized is True.
        ''' </summary>
        Private _cachedState As Object
        Private _isInitialized As Boolean
        ''' <summary>
        ''' _lastText holds the key for a grid load. HandleMouseDown and ProcessPendingEdits set it,
        ''' and StartBackgroundLoad reads it in its DoWork handler.
        ''' </summary>
        Private _lastText As Object
        ''' <summary>
        ''' No input box sets _byteCount. It passes through the Offset property in
        ''' BuildRecordSnapshot and ApplyRecordSnapshot, and IsValidId checks it before a save.
        ''' </summary>
        Private _byteCount As Long

        ''' <summary>
        ''' Detaches the progress and request handlers from AppState.Events, then refreshes and
        ''' reloads the search view. After that it sets the progress bar style and starts the record
        ''' worker.
        ''' </summary>
        Private Sub ValidateAndSave(sender As Object, e As EventArgs)
            RemoveHubHandler(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf RefreshListing))
            RefreshSearchView(Me)
            RemoveHubRequestHandler(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf ResetView))
            ReloadSearchView(Me)
            PushObjectToSink(GetProgressBar1(Me), GetProgressStyle(Me))
            SetWorkerReportsProgress(GetRecordSource(Me), True)
            SetWorkerSupportsCancellation(GetRecordSource(Me), True)
            ' The busy check skips starting a run that is already in progress, so repeated
            ' triggers during a load are ignored rather than queued.
            If Not GetWorkerIsBusy(GetRecordSource(Me)) Then
                StartWorkerAsync(GetRecordSource(Me))
            End If
        End Sub

        ''' <summary>
        ''' The progress value is ignored; every report just refreshes the search view.
        ''' </summary>
        Private Sub RefreshListing(progress As Integer)
            RefreshSearchView(Me)
        End Sub

        Private Sub OnSpareHookA()
        End Sub

        Private Sub OnSpareHookB()
        End Sub

        Private Sub ResetView(text As String)
            ReloadSearchView(Me)
        End Sub

        ''' <summary>
        ''' Filters keys for TextBox5, the box parsed into Weight. Digits, backspace (ChrW(8)) and
        ''' the LookupString(24754) string pass the first test, and Handled set to True swallows
        ''' everything else. With the box empty, that string is blocked. With "12" in the box it is
        ''' accepted, and a second copy is then blocked because InStr finds the first.
        ''' </summary>
        Private Sub HandleTextKeyPress(sender As Object, e As KeyPressEventArgs)
            If IsDigitChar(GetKeyPressChar(e)) Or GetKeyPressChar(e) = ChrW(8) Or CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(24754), False) = 0 Then
                If CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(24754), False) = 0 And InStrWithCompare(GetTextBoxText(GetTextBox5(Me)), LookupString(24754), CompareMethod.Binary) > 0 Then
                    SetKeyPressHandled(e, True)
                ElseIf CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(24754), False) = 0 Then
                    If GetStringLength(GetTextBoxText(GetTextBox5(Me))) > 0 Then
                        SetKeyPressHandled(e, False)
                    Else
                        SetKeyPressHandled(e, True)
                    End If
                ElseIf CompareStrings(GetTextBoxText(GetTextBox5(Me)), LookupString(4322), False) = 0 And CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(4322), False) = 0 Then
                    ' This branch is reached only for digits or backspace. When the box holds
                    ' exactly the LookupString(4322) string and that same string is typed again,
                    ' the key is refused.
                    SetKeyPressHandled(e, True)
                Else
                    SetKeyPressHandled(e, False)
                End If
            Else
                SetKeyPressHandled(e, True)
            End If
        End Sub

        ''' <summary>
        ''' Applies the same rules as HandleTextKeyPress to TextBox4, the box parsed into Ratio. A
        ''' change to the accepted characters must be made in all three filters.
        ''' </summary>
        Private Sub HandleNumericKeyPress(sender As Object, e As KeyPressEventArgs)
            If IsDigitChar(GetKeyPressChar(e)) Or GetKeyPressChar(e) = ChrW(8) Or CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(24754), False) = 0 Then
                If CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(24754), False) = 0 And InStrWithCompare(GetTextBoxText(GetTextBox4(Me)), LookupString(24754), CompareMethod.Binary) > 0 Then
                    SetKeyPressHandled(e, True)
                ElseIf CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(24754), False) = 0 Then
                    If GetStringLength(GetTextBoxText(GetTextBox4(Me))) > 0 Then
                        SetKeyPressHandled(e, False)
                    Else
                        SetKeyPressHandled(e, True)
                    End If
                ElseIf CompareStrings(GetTextBoxText(GetTextBox4(Me)), LookupString(4322), False) = 0 And CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(4322), False) = 0 Then
                    SetKeyPressHandled(e, True)
                Else
                    SetKeyPressHandled(e, False)
                End If
            Else
                SetKeyPressHandled(e, True)
            End If
        End Sub

        ''' <summary>
        ''' Same filter for TextBox3, the box parsed into Scale by BuildRecordSnapshot.
        ''' </summary>
        Private Sub HandleSearchKeyPress(sender As Object, e As KeyPressEventArgs)
            If IsDigitChar(GetKeyPressChar(e)) Or GetKeyPressChar(e) = ChrW(8) Or CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(24754), False) = 0 Then
                If CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(24754), False) = 0 And InStrWithCompare(GetTextBoxText(GetTextBox3(Me)), LookupString(24754), CompareMethod.Binary) > 0 Then
                    SetKeyPressHandled(e, True)
                ElseIf CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(24754), False) = 0 Then
                    If GetStringLength(GetTextBoxText(GetTextBox3(Me))) > 0 Then
                        SetKeyPressHandled(e, False)
                    Else
                        SetKeyPressHandled(e, True)
                    End If
                ElseIf CompareStrings(GetTextBoxText(GetTextBox3(Me)), LookupString(4322), False) = 0 And CompareStrings(CharToString(GetKeyPressChar(e)), LookupString(4322), False) = 0 Then
                    SetKeyPressHandled(e, True)
                Else
                    SetKeyPressHandled(e, False)
                End If
            Else
                SetKeyPressHandled(e, True)
            End If
        End Sub

        ''' <summary>
        ''' Receives the DataTable from ApplyLookupRule or ApplyCustomRule through InvokeOnControl
        ''' and binds it to the result grid. Label4 is set after binding, so it shows the grid's row
        ''' count.
        ''' </summary>
        Private Sub BindGridData(table As DataTable, e As EventArgs)
            SetGridDataSource(GetResultGrid(Me), table)
            SetLabelText(GetLabel4(Me), IntToString(GetGridRowCount(GetResultGrid(Me))))
        End Sub

        ''' <summary>
        ''' Completion handler that rebuilds the list view from _cachedState and then starts the
        ''' data-source worker, so one completed load chains the next.
        ''' </summary>
        Private Sub PopulateListItems(sender As Object, e As RunWorkerCompletedEventArgs)
            Dim index As Long
            Dim item As ListViewItem

            ' Clearing first leaves the list empty when _isInitialized is False.
            ClearListViewItems(GetListViewItems(GetListView(Me)))
            If _isInitialized Then
                ' The upper bound is inclusive: an array with upper bound 2 yields three items, at
                ' indexes 0, 1 and 2.
                For index = 0 To GetArrayUpperBound(_cachedState, 1)
                    item = New ListViewItem(DirectCast(DirectCast(_cachedState, Object())(CInt(index)), String))
                    AddListViewItem(GetListViewItems(GetListView(Me)), item)
                Next
            End If
            SetWorkerReportsProgress(GetDataSourceHandle(Me), True)
            SetWorkerSupportsCancellation(GetDataSourceHandle(Me), True)
            If Not GetWorkerIsBusy(GetDataSourceHandle(Me)) Then
                StartWorkerAsync(GetDataSourceHandle(Me))
            End If
        End Sub

        ''' <summary>
        ''' Acts only on Enter (ChrW(13)). An empty TextBox2 runs the record worker after setting
        ''' the progress bar style, and any other text runs the binding-source worker.
        ''' </summary>
        Private Sub HandleEnterKeyPress(sender As Object, e As KeyPressEventArgs)
            If GetKeyPressChar(e) = ChrW(13) Then
                If CompareStrings(GetTextBoxText(GetTextBox2(Me)), "", False) = 0 Then
                    PushObjectToSink(GetProgressBar1(Me), GetProgressStyle(Me))
                    SetWorkerReportsProgress(GetRecordSource(Me), True)
                    SetWorkerSupportsCancellation(GetRecordSource(Me), True)
                    If Not GetWorkerIsBusy(GetRecordSource(Me)) Then
                        StartWorkerAsync(GetRecordSource(Me))
                    End If
                Else
                    SetWorkerReportsProgress(GetBindingSource(Me), True)
                    SetWorkerSupportsCancellation(GetBindingSource(Me), True)
                    If Not GetWorkerIsBusy(GetBindingSource(Me)) Then
                        StartWorkerAsync(GetBindingSource(Me))
                    End If
                End If
                ' Handled is set only for Enter, so other keys reach TextBox2 unchanged.
                SetKeyPressHandled(e, True)
            End If
        End Sub

        ''' <summary>
        ''' Same list rebuild as PopulateListItems, but it does not start another worker.
        ''' </summary>
        Private Sub FillListView(sender As Object, e As RunWorkerCompletedEventArgs)
            Dim index As Long
            Dim item As ListViewItem

            ClearListViewItems(GetListViewItems(GetListView(Me)))
            If _isInitialized Then
                For index = 0 To GetArrayUpperBound(_cachedState, 1)
                    item = New ListViewItem(DirectCast(DirectCast(_cachedState, Object())(CInt(index)), String))
                    AddListViewItem(GetListViewItems(GetListView(Me)), item)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Stores the first subitem text of the first selected list item in _lastText. Nothing
        ''' happens when no item is selected.
        ''' </summary>
        Private Sub HandleMouseDown(sender As Object, e As MouseEventArgs)
            If Not (GetSelectedItemCount(GetSelectedItems(GetListView(Me))) = 0) Then
                _lastText = GetSubItemText(GetSubItemAt(GetSubItems(GetSelectedItemAt(GetSelectedItems(GetListView(Me)), 0)), 0))
                SetWorkerReportsProgress(GetDataSourceHandle(Me), True)
                SetWorkerSupportsCancellation(GetDataSourceHandle(Me), True)
                If Not GetWorkerIsBusy(GetDataSourceHandle(Me)) Then
                    ' The bar is reset to 0, labelled with LookupString(47868), redrawn and shown
                    ' only when the worker actually starts, so a busy worker leaves the visible
                    ' bar untouched.
                    PushLongToSink(GetProgressBar1(Me), 0L)
                    PushLabelToSink(GetProgressBar1(Me), LookupString(47868))
                    RefreshItem(GetProgressBar1(Me))
                    SetControlVisible(GetProgressBar1(Me), True)
                    StartWorkerAsync(GetDataSourceHandle(Me))
                End If
            End If
        End Sub

        ''' <summary>
        ''' A blank or whitespace-only _lastText loads nothing. Otherwise ApplyLookupRule's result
        ''' goes to BindGridData through InvokeOnControl rather than being bound directly from the
        ''' worker.
        ''' </summary>
        Private Sub StartBackgroundLoad(sender As Object, e As DoWorkEventArgs)
            If Not (CompareStrings(TrimText(_lastText), "", False) = 0) Then
                InvokeOnControl(Me, New EventHandler(AddressOf BindGridData), New Object() {ApplyLookupRule(_lastText)})
            End If
        End Sub

        ''' <summary>
        ''' Hides the progress bar when the run completes, whether or not anything was loaded.
        ''' </summary>
        Private Sub ResetAfterLoad(sender As Object, e As RunWorkerCompletedEventArgs)
            SetControlVisible(GetProgressBar1(Me), False)
        End Sub

        ''' <summary>
        ''' An empty TextBox1 starts nothing. Otherwise the designer-state worker runs with the same
        ''' progress bar setup as HandleMouseDown.
        ''' </summary>
        Private Sub RefreshSelection(sender As Object, e As EventArgs)
            If Not (CompareStrings(GetTextBoxText(GetTextBox1(Me)), "", False) = 0) Then
                SetWorkerReportsProgress(GetDesignerState(Me), True)
                SetWorkerSupportsCancellation(GetDesignerState(Me), True)
                If Not GetWorkerIsBusy(GetDesignerState(Me)) Then
                    PushLongToSink(GetProgressBar1(Me), 0L)
                    PushLabelToSink(GetProgressBar1(Me), LookupString(47868))
                    RefreshItem(GetProgressBar1(Me))
                    SetControlVisible(GetProgressBar1(Me), True)
                    StartWorkerAsync(GetDesignerState(Me))
                End If
            End If
        End Sub

        ''' <summary>
        ''' Unlike StartBackgroundLoad, this has no blank check: TextBox1 text goes to
        ''' ApplyCustomRule as is, and RefreshSelection has only ruled out an empty box.
        ''' </summary>
        Private Sub QueueDataRequest(sender As Object, e As DoWorkEventArgs)
            InvokeOnControl(Me, New EventHandler(AddressOf BindGridData), New Object() {ApplyCustomRule(GetTextBoxText(GetTextBox1(Me)))})
        End Sub

        Private Sub OnRefreshCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
            SetControlVisible(GetProgressBar1(Me), False)
        End Sub

        ''' <summary>
        ''' Copies the edit controls into a new Calibrator. TextBox1 goes to Label and ComboBox1 to
        ''' Title. TextBox3, TextBox4 and TextBox5 go through ParseNumber into Scale, Ratio and
        ''' Weight, and _byteCount goes into Offset. The key-press filters on those three boxes
        ''' limit what ParseNumber receives.
        ''' </summary>
        Private Function BuildRecordSnapshot() As Calibration.Calibrator
            Dim snapshot As New Calibration.Calibrator()
            snapshot.Label = GetTextBoxText(GetTextBox1(Me))
            snapshot.Title = GetComboText(GetComboBox1(Me))
            snapshot.Scale = ParseNumber(GetTextBoxText(GetTextBox3(Me)))
            snapshot.Ratio = ParseNumber(GetTextBoxText(GetTextBox4(Me)))
            snapshot.Weight = ParseNumber(GetTextBoxText(GetTextBox5(Me)))
            snapshot.Offset = _byteCount
            Return snapshot
        End Function

        ''' <summary>
        ''' Reverses BuildRecordSnapshot: it fills the same controls from a record and formats the
        ''' numbers with FormatNumber. It also stores Offset back in _byteCount so a later snapshot
        ''' keeps it.
        ''' </summary>
        Private Sub ApplyRecordSnapshot(record As Calibration.Calibrator)
            SetTextBoxText(GetTextBox1(Me), record.Label)
            SetComboText(GetComboBox1(Me), record.Title)
            SetTextBoxText(GetTextBox3(Me), FormatNumber(record.Scale))
            SetTextBoxText(GetTextBox4(Me), FormatNumber(record.Ratio))
            SetTextBoxText(GetTextBox5(Me), FormatNumber(record.Weight))
            _byteCount = record.Offset
        End Sub

        ''' <summary>
        ''' Saves the edited record only when IsValidId accepts Offset and IsEmptyValue returns
        ''' True. In that case _lastText takes the label, the data-source worker starts if idle, and
        ''' the LookupString(27674) dialog appears. Every other outcome shows the
        ''' LookupString(27688) dialog and starts nothing.
        ''' </summary>
        Private Sub ProcessPendingEdits(sender As Object, e As EventArgs)
            Dim record As New Calibration.Calibrator()
            record = BuildRecordSnapshot()
            If IsValidId(record.Offset) Then
                If IsEmptyValue(record) Then
                    ' _lastText is set before the start, matching HandleMouseDown, which also sets
                    ' it right before starting this same worker.
                    _lastText = record.Label
                    SetWorkerReportsProgress(GetDataSourceHandle(Me), True)
                    SetWorkerSupportsCancellation(GetDataSourceHandle(Me), True)
                    If Not GetWorkerIsBusy(GetDataSourceHandle(Me)) Then
                        StartWorkerAsync(GetDataSourceHandle(Me))
                    End If
                    Dim doneDialog As New App.Dialogs.DraggableForm(DirectCast(LookupString(27674), String), DirectCast(LookupString(3332), String))
                    ShowModalDialog(doneDialog)
                    ' Each dialog is disposed as soon as ShowModalDialog returns, and nothing
                    ' reads it afterwards.
                    doneDialog.Dispose()
                Else
                    Dim emptyDialog As New App.Dialogs.DraggableForm(DirectCast(LookupString(27688), String), DirectCast(LookupString(3332), String))
                    ShowModalDialog(emptyDialog)
                    emptyDialog.Dispose()
                End If
            Else
                Dim invalidDialog As New App.Dialogs.DraggableForm(DirectCast(LookupString(27688), String), DirectCast(LookupString(3332), String))
                ShowModalDialog(invalidDialog)
                invalidDialog.Dispose()
            End If
        End Sub
    End Class
End Namespace
