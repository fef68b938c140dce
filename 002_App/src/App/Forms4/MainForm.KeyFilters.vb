' Ties the form's lifetime to the application's event hub, starts a background loading worker,
' limits six text boxes to a numeric style of input, and shows result tables in a grid. On load, a
' progress handler and a string handler go to ForwardUpdateItem and ForwardDeleteItem, and the
' view is refreshed and reset before the worker starts. On closing, the same two handler kinds go
' to ForwardAddItem and ForwardRemoveItem, and a flag on the billing module is cleared. Both hub
' handlers ignore their argument and only redraw the view.
Namespace App.Forms4
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form


        Private Overloads Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
            ' CType throws InvalidCastException if GetBillingModule returns any other type, so
            ' closing relies on the data source yielding a 快递出账易综合版 whose _sourceItem flag is
            ' cleared here.
            CType(GetBillingModule(GetDataSource()), App.Ui.快递出账易综合版)._sourceItem._sixthViewCreated = False
            ' Each call wraps the method in a new delegate; delegates compare equal by target and
            ' method, so these can match the ones built in OnFormLoad wherever handlers are
            ' compared by equality.
            ForwardAddItem(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf RefreshOnProgress))
            ForwardRemoveItem(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf ShowStatusMessage))
        End Sub

        Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs)
            ForwardUpdateItem(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf RefreshOnProgress))
            ' The refresh follows the progress handler and the reset follows the message handler,
            ' the same redraw each handler performs when it fires.
            InvokeRefreshView(Me)
            ForwardDeleteItem(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf ShowStatusMessage))
            InvokeResetView(Me)
            ' Both options are set before the start; without them, ReportProgress and CancelAsync
            ' on this worker throw InvalidOperationException.
            LoadAuxData(Me).WorkerReportsProgress = True
            LoadAuxData(Me).WorkerSupportsCancellation = True
            ' RunWorkerAsync throws while the worker is busy, so a repeat load leaves the current
            ' run going instead of failing.
            If Not LoadAuxData(Me).IsBusy Then
                LoadAuxData(Me).RunWorkerAsync()
            End If
        End Sub

        ''' <summary>
        ''' The progress value is ignored; every report triggers a full refresh.
        ''' </summary>
        Private Sub RefreshOnProgress(ByVal progress As Integer)
            InvokeRefreshView(Me)
        End Sub

        Private Sub OnBlankEventOne()
        End Sub

        Private Sub OnBlankEventTwo()
        End Sub

        ''' <summary>
        ''' The message text is never shown; any string event only resets the view.
        ''' </summary>
        Private Sub ShowStatusMessage(ByVal message As String)
            InvokeResetView(Me)
        End Sub

        ''' <summary>
        ''' Accepts digits, backspace (ChrW(8)) and the LookupObject(24754) character in
        ''' ReadTextBoxEight, and rejects every other key by setting Handled. The checks read the
        ''' box's current Text, not the caret position.
        ''' </summary>
        Private Sub FilterDigitsKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = LookupObject(24754) Then
                ' Once the box holds the LookupObject(24754) character, a second press is
                ' rejected, so typing keeps it to at most one.
                If e.KeyChar = LookupObject(24754) And InStr(ReadTextBoxEight(Me).Text, LookupObject(24754), CompareMethod.Binary) > 0 Then
                    e.Handled = True
                ElseIf e.KeyChar = LookupObject(24754) Then
                    ' It is also refused as the first character: an empty box rejects it, while
                    ' "12" accepts it.
                    If ReadTextBoxEight(Me).Text.Length > 0 Then
                        e.Handled = False
                    Else
                        e.Handled = True
                    End If
                ElseIf ReadTextBoxEight(Me).Text = LookupObject(4322) And e.KeyChar = LookupObject(4322) Then
                    e.Handled = True
                Else
                    e.Handled = False
                End If
            Else
                ' Letters, spaces and other control keys are swallowed.
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Same rules as FilterDigitsKeyPress, applied to ReadTextBoxSeven.
        ''' </summary>
        Private Sub FilterSearchKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = LookupObject(24754) Then
                If e.KeyChar = LookupObject(24754) And InStr(ReadTextBoxSeven(Me).Text, LookupObject(24754), CompareMethod.Binary) > 0 Then
                    e.Handled = True
                ElseIf e.KeyChar = LookupObject(24754) Then
                    If ReadTextBoxSeven(Me).Text.Length > 0 Then
                        e.Handled = False
                    Else
                        e.Handled = True
                    End If
                ElseIf ReadTextBoxSeven(Me).Text = LookupObject(4322) And e.KeyChar = LookupObject(4322) Then
                    e.Handled = True
                Else
                    e.Handled = False
                End If
            Else
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Same rules as FilterDigitsKeyPress, applied to ReadTextBoxNine.
        ''' </summary>
        Private Sub FilterNameKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = LookupObject(24754) Then
                If e.KeyChar = LookupObject(24754) And InStr(ReadTextBoxNine(Me).Text, LookupObject(24754), CompareMethod.Binary) > 0 Then
                    e.Handled = True
                ElseIf e.KeyChar = LookupObject(24754) Then
                    If ReadTextBoxNine(Me).Text.Length > 0 Then
                        e.Handled = False
                    Else
                        e.Handled = True
                    End If
                ElseIf ReadTextBoxNine(Me).Text = LookupObject(4322) And e.KeyChar = LookupObject(4322) Then
                    e.Handled = True
                Else
                    e.Handled = False
                End If
            Else
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Same rules as FilterDigitsKeyPress, applied to GetTextBox5.
        ''' </summary>
        Private Sub FilterPathKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = LookupObject(24754) Then
                If e.KeyChar = LookupObject(24754) And InStr(GetTextBox5(Me).Text, LookupObject(24754), CompareMethod.Binary) > 0 Then
                    e.Handled = True
                ElseIf e.KeyChar = LookupObject(24754) Then
                    If GetTextBox5(Me).Text.Length > 0 Then
                        e.Handled = False
                    Else
                        e.Handled = True
                    End If
                ElseIf GetTextBox5(Me).Text = LookupObject(4322) And e.KeyChar = LookupObject(4322) Then
                    e.Handled = True
                Else
                    e.Handled = False
                End If
            Else
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Same rules as FilterDigitsKeyPress, applied to GetTextBox4.
        ''' </summary>
        Private Sub FilterNumberKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = LookupObject(24754) Then
                If e.KeyChar = LookupObject(24754) And InStr(GetTextBox4(Me).Text, LookupObject(24754), CompareMethod.Binary) > 0 Then
                    e.Handled = True
                ElseIf e.KeyChar = LookupObject(24754) Then
                    If GetTextBox4(Me).Text.Length > 0 Then
                        e.Handled = False
                    Else
                        e.Handled = True
                    End If
                ElseIf GetTextBox4(Me).Text = LookupObject(4322) And e.KeyChar = LookupObject(4322) Then
                    e.Handled = True
                Else
                    e.Handled = False
                End If
            Else
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Same rules as FilterDigitsKeyPress, applied to GetTextBox3.
        ''' </summary>
        Private Sub FilterInputKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = LookupObject(24754) Then
                If e.KeyChar = LookupObject(24754) And InStr(GetTextBox3(Me).Text, LookupObject(24754), CompareMethod.Binary) > 0 Then
                    e.Handled = True
                ElseIf e.KeyChar = LookupObject(24754) Then
                    If GetTextBox3(Me).Text.Length > 0 Then
                        e.Handled = False
                    Else
                        e.Handled = True
                    End If
                ElseIf GetTextBox3(Me).Text = LookupObject(4322) And e.KeyChar = LookupObject(4322) Then
                    e.Handled = True
                Else
                    e.Handled = False
                End If
            Else
                e.Handled = True
            End If
        End Sub

        Private Sub ShowResults(ByVal table As DataTable, ByVal e As EventArgs)
            ReadDataGrid(Me).DataSource = table
            ' RowCount is read after binding, so the label reports the grid's rows for the table
            ' just assigned, not the previous one.
            ReadLabelFour(Me).Text = CStr(ReadDataGrid(Me).RowCount)
        End Sub

    End Class
End Namespace
