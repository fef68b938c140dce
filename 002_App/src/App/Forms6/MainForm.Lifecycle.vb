' Keeps the form in step with a shared event hub and a background worker for its lifetime. On load
' it subscribes two handlers to the hub held in the application state, runs a pending update and
' refresh once, passes a progress object to a panel and starts the worker if it is idle. On
' closing it clears a flag on the suite object and removes both subscriptions. The key-press
' handler limits what can be typed into the third text box.
Imports Events

Namespace App.Forms6
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs)
        CType(GetExpressAccountSuite(GetDefaultAgentName()), App.Ui.快递出账易综合版)._sourceItem._secondViewCreated = False
        ' Removes the same two handler pairings that HandleFormLoad adds.
        RemoveJvRecord(Application2.AppState.Events, New EventHub.ProgressHandler(AddressOf RefreshView))
        RemoveJuRecord(Application2.AppState.Events, New EventHub.StringEventHandler(AddressOf HandleStatusTextChanged))
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        ' Each handler is added just before its matching direct call, so the view updates once at
        ' load and again on each later hub event.
        AddJvRecord(Application2.AppState.Events, New EventHub.ProgressHandler(AddressOf RefreshView))
        ExecutePendingUpdate(Me)
        AddJuRecord(Application2.AppState.Events, New EventHub.StringEventHandler(AddressOf HandleStatusTextChanged))
        ExecutePendingRefresh(Me)
        SendObjectToTarget(GetLoadProgress(Me), GetFifthPanel(Me))
        SetWorkerReportsProgress(GetFormState(Me), True)
        SetWorkerSupportsCancellation(GetFormState(Me), True)
        ' Skipped if the worker is already busy, so it is never started twice.
        If Not IsWorkerBusy(GetFormState(Me)) Then
            StartWorker(GetFormState(Me))
        End If
    End Sub

    Private Sub RefreshView(value As Integer)
        ' The progress value is ignored; any report triggers the same update.
        ExecutePendingUpdate(Me)
    End Sub

    Private Sub HandleNoOpEvent()
    End Sub

    Private Sub HandleNoOpEventAlt()
    End Sub

    Private Sub HandleStatusTextChanged(text As String)
        ExecutePendingRefresh(Me)
    End Sub

    Private Sub HandleFilterKeyPress(sender As Object, e As KeyPressEventArgs)
        Dim allowed As Boolean
        Dim matched As Boolean
        ' Only digits, backspace (ChrW(8)) and the character from resource 24754 pass; anything
        ' else is marked handled and dropped.
        allowed = IsDigitChar(GetKeyPressChar(e)) Or GetKeyPressChar(e) = ChrW(8) Or CompareStringsWithMode(ConvertCharToString(GetKeyPressChar(e)), GetResourceString(24754), False) = 0
        If Not allowed Then
            SetKeyPressHandled(e, True)
        Else
            ' A second copy of the 24754 character is rejected once the text already contains one,
            ' since a position above zero means it was found.
            matched = CompareStringsWithMode(ConvertCharToString(GetKeyPressChar(e)), GetResourceString(24754), False) = 0 And FindSubstringPosition(GetTextBoxText(GetThirdTextBox(Me)), GetResourceString(24754), CompareMethod.Binary) > 0
            If matched Then
                SetKeyPressHandled(e, True)
            Else
                matched = CompareStringsWithMode(ConvertCharToString(GetKeyPressChar(e)), GetResourceString(24754), False) = 0
                If matched Then
                    ' The 24754 character cannot be the first character typed.
                    allowed = GetStringLength(GetTextBoxText(GetThirdTextBox(Me))) > 0
                    If allowed Then
                        SetKeyPressHandled(e, False)
                    Else
                        SetKeyPressHandled(e, True)
                    End If
                Else
                    ' Rejected only when the whole text already equals resource 4322 and that same
                    ' string is typed again.
                    matched = CompareStringsWithMode(GetTextBoxText(GetThirdTextBox(Me)), GetResourceString(4322), False) = 0 And CompareStringsWithMode(ConvertCharToString(GetKeyPressChar(e)), GetResourceString(4322), False) = 0
                    If matched Then
                        SetKeyPressHandled(e, True)
                    Else
                        SetKeyPressHandled(e, False)
                    End If
                End If
            End If
        End If
    End Sub

End Class
End Namespace
