' Runs a search form with mutually exclusive filter check boxes, a date range and a background
' worker. On load it passes a progress handler and a status handler to the shared event hub and
' seeds both date pickers from one day. On closing it passes the same two handler types to the
' Post calls. Both handlers just rerun the form's refresh or reset helper. A search click checks
' the date range in one mode, saves the filter state in fields, resets the progress indicator and
' starts the worker.
Namespace App.Forms2
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        Private Sub HandleFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
            _isDirty = False
            ' The CType throws InvalidCastException if the shared edition object is of another
            ' type, so FourthDialogCreated would not be reset.
            CType(GetDeliveryBillingEdition(GetSharedSource()), App.Ui.快递出账易综合版)._leftItem.FourthDialogCreated = False
            PostJvRecord(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf RefreshView))
            PostJuRecord(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf ShowStatusMessage))
        End Sub

        Private Sub HandleFormLoad(sender As Object, e As EventArgs)
            CommitJvRecord(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf RefreshView))
            RefreshMainForm(Me)
            ApplyJuRecord(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf ShowStatusMessage))
            ResetMainForm(Me)
            SetOuValue(_progressIndicator, FilterPanel)
            ' Rounds the start value through a format string so both pickers are rebuilt from the
            ' same day text, each with its own appended resource suffix.
            Dim startDay As Date = CDate(Format(StartDatePicker.Value, LookUpResource(25520)))
            StartDatePicker.Value = CDate(startDay & LookUpResource(26108))
            EndDatePicker.Value = CDate(startDay & LookUpResource(26130))
            ' Stores the picker controls themselves, not copies of their values; the search click
            ' reassigns these same references.
            _cachedItems = StartDatePicker
            _cachedSelection = EndDatePicker
        End Sub

        Private Sub RefreshView(progress As Integer)
            RefreshMainForm(Me)
        End Sub

        Private Sub ResetState()
        End Sub

        Private Sub ClearState()
        End Sub

        Private Sub ShowStatusMessage(message As String)
            ResetMainForm(Me)
        End Sub

        Private Sub UpdateControlStates(sender As Object, e As EventArgs)
            ' Only checking CheckBox5 clears the other four boxes; unchecking it changes nothing.
            If CheckBox5.Checked Then
                AutoRefreshCheck.Checked = False
                ReturnCheck.Checked = False
                PrintCheck.Checked = False
                ExpiredCheck.Checked = False
            End If
        End Sub

        Private Sub HandleFirstCheckBoxChanged(sender As Object, e As EventArgs) Handles AutoRefreshCheck.CheckedChanged
            If AutoRefreshCheck.Checked Then
                CheckBox5.Checked = False
            End If
        End Sub

        Private Sub HandleFourthCheckBoxChanged(sender As Object, e As EventArgs) Handles ExpiredCheck.CheckedChanged
            If ExpiredCheck.Checked Then
                CheckBox5.Checked = False
            End If
        End Sub

        Private Sub HandleSecondCheckBoxChanged(sender As Object, e As EventArgs) Handles ReturnCheck.CheckedChanged
            Dim mode As String = ""
            Application2.AppState.GetState(mode)
            ' In the mode matching resource 4606, ReturnCheck is forced back off. That assignment
            ' raises CheckedChanged again, which then skips both branches because the box is
            ' unchecked.
            If mode = LookUpResource(4606) And ReturnCheck.Checked Then
                ReturnCheck.Checked = False
            ElseIf ReturnCheck.Checked Then
                CheckBox5.Checked = False
            End If
        End Sub

        Private Sub HandleThirdCheckBoxChanged(sender As Object, e As EventArgs) Handles PrintCheck.CheckedChanged
            If PrintCheck.Checked Then
                CheckBox5.Checked = False
            End If
        End Sub

        Private Sub HandlePrimaryButtonClick(sender As Object, e As EventArgs) Handles SearchButton.Click
            Dim mode As String = ""
            Application2.AppState.GetState(mode)
            If mode = LookUpResource(4606) Then
                Dim startDate As Date = StartDatePicker.Value
                ' In that mode the range must fall on one calendar day and times are ignored. For
                ' example, a start of 3 March 09:00 with an end of 3 March 18:00 passes, while an
                ' end on 4 March shows the dialog and aborts the search. Or evaluates all three
                ' comparisons.
                If startDate.Year <> EndDatePicker.Value.Year Or StartDatePicker.Value.Month <> EndDatePicker.Value.Month Or StartDatePicker.Value.Day <> EndDatePicker.Value.Day Then
                    Using dialog As New App.Dialogs.DraggableForm(LookUpResource(26152), LookUpResource(3332))
                        dialog.ShowDialog()
                    End Using
                    Exit Sub
                End If
            End If
            SetWorkerReportsProgress(GetWorker(Me), True)
            SetWorkerSupportsCancellation(GetWorker(Me), True)
            ' A click while the worker is busy does nothing, so the fields below are not replaced
            ' mid-run.
            If Not GetWorkerIsBusy(GetWorker(Me)) Then
                ' Resets the pending state to a fresh one-element array for this run.
                _pendingState = New String(0) {}
                _lastResult = FetchMainFormData(Me)
                ' Records whether search by number was chosen before the worker reads the state.
                _isLoaded = ByNumberRadio.Checked
                _cachedItems = StartDatePicker
                _cachedSelection = EndDatePicker
                ApplyMainFormPending(Me)
                ' The indicator is zeroed and labelled before it becomes visible, so a previous
                ' run's value is not shown on screen.
                ApplyProgressValue(_progressIndicator, 0L)
                ApplyProgressText2(_progressIndicator, LookUpResource(26188))
                RunOuAction(_progressIndicator)
                _progressIndicator.Visible = True
                StartWorkerAsync(GetWorker(Me))
            End If
        End Sub
    End Class
End Namespace
