' Keeps the form tied to the shared event hub in Application2.AppState while it is open, and
' limits what can be typed into six text boxes. On load the form subscribes its progress and
' status handlers, reloads and refreshes once, links the progress bar to a panel, sets up the
' worker held by GetFormState and starts it if it is idle. On closing it clears a flag on a
' billing record and removes the same two handlers. Each hub notification only triggers
' InvokeReload or InvokeRefresh and ignores its argument. The six key-press validators apply one
' rule set and differ only in which text box they read.
Namespace App.Forms3
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form


    Private Sub HandleFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        ' CType throws at run time if the object GetBillingRecord returns for GetNameSource() is
        ' not a 快递出账易综合版, and the two unsubscribe calls below would then not run.
        CType(GetBillingRecord(GetNameSource()), App.Ui.快递出账易综合版)._sourceItem._fifthViewCreated = False
        ' Undoes the subscription made at the start of HandleFormLoad, built the same way from
        ' HandleProgressChanged on this form.
        ReleaseTrackerEvent(Application2.AppState.Events, New Events.EventHub.ProgressHandler(AddressOf HandleProgressChanged))
        RemoveTrackerItem(Application2.AppState.Events, New Events.EventHub.StringEventHandler(AddressOf HandleStatusText))
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As System.EventArgs)
        Dim notBusy As Boolean
        ' Subscribing before the first InvokeReload means progress notifications raised from here
        ' on also trigger reloads.
        ApplyTrackerEvent(Application2.AppState.Events, New Events.EventHub.ProgressHandler(AddressOf HandleProgressChanged))
        InvokeReload(Me)
        ApplyTrackerItem(Application2.AppState.Events, New Events.EventHub.StringEventHandler(AddressOf HandleStatusText))
        InvokeRefresh(Me)
        ApplyStatusValue(GetProgressBar(Me), GetPanel5(Me))
        ' Both worker options are set before the start check, so they are already in place when
        ' StartWorkerAsync runs.
        SetWorkerReportsProgress(GetFormState(Me), True)
        SetWorkerSupportsCancellation(GetFormState(Me), True)
        ' The worker is started only when IsWorkerBusy reports false, so loading the form never
        ' makes a second start while a run is still going.
        notBusy = Not IsWorkerBusy(GetFormState(Me))
        If notBusy Then
            StartWorkerAsync(GetFormState(Me))
        End If
    End Sub

    ''' <summary>
    ''' The reported value is not used, and every progress notification causes a full InvokeReload.
    ''' </summary>
    Private Sub HandleProgressChanged(value As Integer)
        InvokeReload(Me)
    End Sub

    Private Sub HandleEmptyOne()
    End Sub

    Private Sub HandleEmptyTwo()
    End Sub

    ''' <summary>
    ''' The text is ignored, and each status message only triggers InvokeRefresh.
    ''' </summary>
    Private Sub HandleStatusText(text As String)
        InvokeRefresh(Me)
    End Sub

    Private Sub ValidateInputKeyPress1(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim allowed As Boolean
        Dim matched As Boolean
        ' A key is a candidate only if it is a digit, backspace (ChrW(8)), or equal to the
        ' resource 24754 string. Anything else is swallowed at the final Else. VB's Or evaluates
        ' all three operands.
        allowed = IsDigitChar(GetPressedKeyChar(e)) Or GetPressedKeyChar(e) = ChrW(8) Or CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
        If allowed Then
            ' A second copy of the resource 24754 string is refused when FindTextPosition reports
            ' a position above zero in TextBox8's text. The check reads the whole text, not the
            ' caret or the selection, so typing over a selection that contains it is also refused.
            matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0 And FindTextPosition(GetTextBoxText(GetTextBox8(Me)), GetResourceObject(24754), CompareMethod.Binary) > 0
            If matched Then
                SetKeyHandled(e, True)
            Else
                matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
                If matched Then
                    ' The resource 24754 string cannot begin the entry. For example, into an empty
                    ' box the length is 0 and the key is dropped, while into "12" the length is 2
                    ' and it is accepted.
                    allowed = GetTextLength(GetTextBoxText(GetTextBox8(Me))) > 0
                    If allowed Then
                        SetKeyHandled(e, False)
                    Else
                        SetKeyHandled(e, True)
                    End If
                Else
                    ' A digit or backspace is dropped only when the box text already equals the
                    ' resource 4322 string and the key equals it too. In every other case it
                    ' passes through.
                    matched = CompareTextValues(GetTextBoxText(GetTextBox8(Me)), GetResourceObject(4322), False) = 0 And CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(4322), False) = 0
                    If matched Then
                        SetKeyHandled(e, True)
                    Else
                        SetKeyHandled(e, False)
                    End If
                End If
            End If
        Else
            ' Letters, spaces and any other characters that fail the first test end here with
            ' Handled set, so the box never receives them.
            SetKeyHandled(e, True)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as ValidateInputKeyPress1, but reads TextBox7.
    ''' </summary>
    Private Sub ValidateInputKeyPress2(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim allowed As Boolean
        Dim matched As Boolean
        allowed = IsDigitChar(GetPressedKeyChar(e)) Or GetPressedKeyChar(e) = ChrW(8) Or CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
        If allowed Then
            ' Setting Handled to True here is what suppresses the duplicate. Leaving it False lets
            ' the TextBox insert the character.
            matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0 And FindTextPosition(GetTextBoxText(GetTextBox7(Me)), GetResourceObject(24754), CompareMethod.Binary) > 0
            If matched Then
                SetKeyHandled(e, True)
            Else
                matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
                If matched Then
                    allowed = GetTextLength(GetTextBoxText(GetTextBox7(Me))) > 0
                    If allowed Then
                        SetKeyHandled(e, False)
                    Else
                        SetKeyHandled(e, True)
                    End If
                Else
                    ' This test compares the whole current text, so once the box holds anything
                    ' longer than the resource 4322 string, that key is accepted again.
                    matched = CompareTextValues(GetTextBoxText(GetTextBox7(Me)), GetResourceObject(4322), False) = 0 And CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(4322), False) = 0
                    If matched Then
                        SetKeyHandled(e, True)
                    Else
                        SetKeyHandled(e, False)
                    End If
                End If
            End If
        Else
            SetKeyHandled(e, True)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as ValidateInputKeyPress1, but reads TextBox6.
    ''' </summary>
    Private Sub ValidateInputKeyPress3(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim allowed As Boolean
        Dim matched As Boolean
        allowed = IsDigitChar(GetPressedKeyChar(e)) Or GetPressedKeyChar(e) = ChrW(8) Or CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
        If allowed Then
            matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0 And FindTextPosition(GetTextBoxText(GetTextBox6(Me)), GetResourceObject(24754), CompareMethod.Binary) > 0
            If matched Then
                SetKeyHandled(e, True)
            Else
                matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
                If matched Then
                    ' As in the other validators, the resource 24754 string is accepted only after
                    ' at least one character is already present.
                    allowed = GetTextLength(GetTextBoxText(GetTextBox6(Me))) > 0
                    If allowed Then
                        SetKeyHandled(e, False)
                    Else
                        SetKeyHandled(e, True)
                    End If
                Else
                    matched = CompareTextValues(GetTextBoxText(GetTextBox6(Me)), GetResourceObject(4322), False) = 0 And CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(4322), False) = 0
                    If matched Then
                        SetKeyHandled(e, True)
                    Else
                        SetKeyHandled(e, False)
                    End If
                End If
            End If
        Else
            SetKeyHandled(e, True)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as ValidateInputKeyPress1, but reads TextBox5.
    ''' </summary>
    Private Sub ValidateInputKeyPress4(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim allowed As Boolean
        Dim matched As Boolean
        allowed = IsDigitChar(GetPressedKeyChar(e)) Or GetPressedKeyChar(e) = ChrW(8) Or CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
        If allowed Then
            matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0 And FindTextPosition(GetTextBoxText(GetTextBox5(Me)), GetResourceObject(24754), CompareMethod.Binary) > 0
            If matched Then
                SetKeyHandled(e, True)
            Else
                matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
                If matched Then
                    ' The length is taken before the key is applied. With text "7", for example,
                    ' the length is 1 and the key is allowed.
                    allowed = GetTextLength(GetTextBoxText(GetTextBox5(Me))) > 0
                    If allowed Then
                        SetKeyHandled(e, False)
                    Else
                        SetKeyHandled(e, True)
                    End If
                Else
                    matched = CompareTextValues(GetTextBoxText(GetTextBox5(Me)), GetResourceObject(4322), False) = 0 And CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(4322), False) = 0
                    If matched Then
                        SetKeyHandled(e, True)
                    Else
                        SetKeyHandled(e, False)
                    End If
                End If
            End If
        Else
            SetKeyHandled(e, True)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as ValidateInputKeyPress1, but reads TextBox4.
    ''' </summary>
    Private Sub ValidateInputKeyPress5(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim allowed As Boolean
        Dim matched As Boolean
        allowed = IsDigitChar(GetPressedKeyChar(e)) Or GetPressedKeyChar(e) = ChrW(8) Or CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
        If allowed Then
            matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0 And FindTextPosition(GetTextBoxText(GetTextBox4(Me)), GetResourceObject(24754), CompareMethod.Binary) > 0
            If matched Then
                SetKeyHandled(e, True)
            Else
                matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
                If matched Then
                    allowed = GetTextLength(GetTextBoxText(GetTextBox4(Me))) > 0
                    If allowed Then
                        SetKeyHandled(e, False)
                    Else
                        SetKeyHandled(e, True)
                    End If
                Else
                    ' Both comparisons use CompareTextValues with False as the third argument, the
                    ' same call the other validators make, so their results stay aligned.
                    matched = CompareTextValues(GetTextBoxText(GetTextBox4(Me)), GetResourceObject(4322), False) = 0 And CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(4322), False) = 0
                    If matched Then
                        SetKeyHandled(e, True)
                    Else
                        SetKeyHandled(e, False)
                    End If
                End If
            End If
        Else
            SetKeyHandled(e, True)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as ValidateInputKeyPress1, but reads TextBox3. A change to the rules
    ''' must be made in all six validators to keep them consistent.
    ''' </summary>
    Private Sub ValidateInputKeyPress6(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim allowed As Boolean
        Dim matched As Boolean
        allowed = IsDigitChar(GetPressedKeyChar(e)) Or GetPressedKeyChar(e) = ChrW(8) Or CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
        If allowed Then
            matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0 And FindTextPosition(GetTextBoxText(GetTextBox3(Me)), GetResourceObject(24754), CompareMethod.Binary) > 0
            If matched Then
                SetKeyHandled(e, True)
            Else
                matched = CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(24754), False) = 0
                If matched Then
                    allowed = GetTextLength(GetTextBoxText(GetTextBox3(Me))) > 0
                    If allowed Then
                        SetKeyHandled(e, False)
                    Else
                        SetKeyHandled(e, True)
                    End If
                Else
                    ' Reached only for digits and backspace, because the resource 24754 case is
                    ' settled in the branch above.
                    matched = CompareTextValues(GetTextBoxText(GetTextBox3(Me)), GetResourceObject(4322), False) = 0 And CompareTextValues(CharToText(GetPressedKeyChar(e)), GetResourceObject(4322), False) = 0
                    If matched Then
                        SetKeyHandled(e, True)
                    Else
                        SetKeyHandled(e, False)
                    End If
                End If
            End If
        Else
            SetKeyHandled(e, True)
        End If
    End Sub

End Class
End Namespace
