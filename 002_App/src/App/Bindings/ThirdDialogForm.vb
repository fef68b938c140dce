' The partial form collects one timing entry from its text boxes, combo boxes and date picker,
' checks it and stores it, then clears the inputs for the next entry. Enter-key handlers move
' focus from field to field toward Button2. Lookups fill dependent fields from what was typed.
' SaveRecord takes its TimingState from InvokeFormRoutine and branches on blank fields and on
' QueryStateFlag. Checkboxes decide which field groups survive a clear.
Imports App.Dialogs
Imports App.Dialogs3
Imports App.Models
Imports dk
Imports dm
Imports Timing

Namespace App.Bindings
    Partial Friend Class ThirdDialogForm
        Inherits Form

        ''' <summary>
        ''' Rebuilds the grid from scratch. Clearing the columns and detaching the data source first
        ''' means repeated calls do not duplicate columns. Sixteen columns are named "0" to "15" and
        ''' get localized headers. Only the first four get explicit widths (60, 120, 120, 120); the
        ''' rest keep the grid's default width.
        ''' </summary>
        Private Sub LocalizeControls()
            ClearGridColumns(GetGridColumns(GetDataGridView1(Me)))
            SetGridDataSource(GetDataGridView1(Me), Nothing)
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(0), LookupResource(10892))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(1), LookupResource(24606))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(2), LookupResource(25064))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(3), LookupResource(25462))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(4), LookupResource(25030))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(5), LookupResource(25010))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(6), LookupResource(25018))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(7), LookupResource(10174))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(8), LookupResource(24650))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(9), LookupResource(24472))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(10), LookupResource(25474))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(11), LookupResource(24592))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(12), LookupResource(24458))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(13), LookupResource(25194))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(14), LookupResource(25182))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), IntToString(15), LookupResource(9686))
            SetColumnWidth(GetGridColumn(GetGridColumns(GetDataGridView1(Me)), 0), 60)
            SetColumnWidth(GetGridColumn(GetGridColumns(GetDataGridView1(Me)), 1), 120)
            SetColumnWidth(GetGridColumn(GetGridColumns(GetDataGridView1(Me)), 2), 120)
            SetColumnWidth(GetGridColumn(GetGridColumns(GetDataGridView1(Me)), 3), 120)
        End Sub

        ''' <summary>
        ''' Enter is marked handled so it is not processed further. When CheckBox3 is checked,
        ''' TextBox1's text is resolved, and a non-empty result is copied into ComboBox2. Focus then
        ''' moves to ComboBox1 whether or not a value was found.
        ''' </summary>
        Private Sub HandleInputKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            Dim resolvedValue As String
            If GetKeyPressChar(e) = ChrW(13) Then
                SetKeyPressHandled(e, True)
                If GetCheckBoxChecked(GetCheckBox3(Me)) Then
                    resolvedValue = ResolveNuValue(GetTextBoxText(GetTextBox1(Me)))
                    ' An empty result leaves ComboBox2's current text untouched.
                    If CompareStrings(resolvedValue, "", False) <> 0 Then
                        SetComboBoxText(GetComboBox2(Me), resolvedValue)
                    End If
                End If
                FocusControl(GetComboBox1(Me))
            End If
        End Sub

        ''' <summary>
        ''' Enter is consumed and moves focus to TextBox2; every other key passes through unchanged.
        ''' </summary>
        Private Sub HandleEnterAdvance(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If GetKeyPressChar(e) = ChrW(13) Then
                SetKeyPressHandled(e, True)
                FocusControl(GetTextBox2(Me))
            End If
        End Sub

        ''' <summary>
        ''' ComboBox2 suggests and appends completions drawn only from its own item list, so typing
        ''' completes only against items already loaded.
        ''' </summary>
        Private Sub ConfigureAutoComplete(ByVal sender As Object, ByVal e As EventArgs)
            SetAutoCompleteMode(GetComboBox2(Me), AutoCompleteMode.SuggestAppend)
            SetAutoCompleteSource(GetComboBox2(Me), AutoCompleteSource.ListItems)
        End Sub

        ''' <summary>
        ''' Enter is consumed and moves focus to Button2; other keys pass through.
        ''' </summary>
        Private Sub HandleKeyPressAdvance(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If GetKeyPressChar(e) = ChrW(13) Then
                SetKeyPressHandled(e, True)
                FocusControl(GetButton2(Me))
            End If
        End Sub

        ''' <summary>
        ''' Saving has three outcomes. A blank Caption, Subtitle or Suffix shows a message and
        ''' returns focus to TextBox1 without storing anything. A Caption for which QueryStateFlag
        ''' is true loads the stored state back into the form and shows a different message.
        ''' Otherwise the record is applied and the form reset, and a TimestampTracker entry
        ''' carrying the Caption and the current time is checked.
        ''' </summary>
        Private Sub SaveRecord(ByVal sender As Object, ByVal e As EventArgs)
            ' This new instance is replaced at once by InvokeFormRoutine's result.
            Dim record As TimingState = New TimingState()
            record = InvokeFormRoutine(Me)
            ' Or evaluates all three comparisons, and any single empty field fails. For example,
            ' Caption "A", Subtitle "" and Suffix "X" takes the message branch.
            If CompareStrings(record.Caption, "", False) = 0 Or CompareStrings(record.Subtitle, "", False) = 0 Or CompareStrings(record.Suffix, "", False) = 0 Then
                Dim message As DraggableForm = New DraggableForm(LookupResource(23724), LookupResource(3332))
                ShowFormDialog(message)
                FocusControl(GetTextBox1(Me))
            ElseIf QueryStateFlag(record.Caption) Then
                ' The record is overwritten with the stored value before ApplyFormSetting, so the
                ' form shows the existing entry rather than what was typed.
                record = ReadStateValue(record.Caption)
                ApplyFormSetting(Me, record)
                Dim message As DraggableForm = New DraggableForm(LookupResource(25488), LookupResource(3332))
                ShowFormDialog(message)
            Else
                HasStatusFlag(record)
                ApplyFormSetting(Me, record)
                ' The reset comes after ApplyFormSetting, so the form is cleared only once the
                ' record has been applied.
                ResetFormState(Me)
                Dim tracker As TimestampTracker = New TimestampTracker()
                tracker.FirstText = record.Caption
                tracker.StatusText = LookupResource(13134)
                ' EndTime is read after the reset, so it marks the moment the save finished.
                tracker.EndTime = GetCurrentTime()
                CheckEntryValid(tracker)
                FocusControl(GetTextBox1(Me))
            End If
        End Sub

        ''' <summary>
        ''' Resolves ComboBox2's current text and copies the matching record's utb and utc into
        ''' TextBox7 and TextBox8 respectively.
        ''' </summary>
        Private Sub LoadDetails(ByVal sender As Object, ByVal e As EventArgs)
            Dim details As DataRecord = New DataRecord()
            details = ResolveValue(GetComboText(GetComboBox2(Me)))
            ' An empty Name means no match, and TextBox7 and TextBox8 then keep their previous
            ' contents.
            If CompareStrings(details.Name, "", False) <> 0 Then
                SetTextBoxText(GetTextBox7(Me), details.utb)
                SetTextBoxText(GetTextBox8(Me), details.utc)
            End If
        End Sub

        ''' <summary>
        ''' Builds a TimingState from the controls. The picker keeps its chosen date, but its time
        ''' of day is replaced with the current clock time. The picker is updated so the user sees
        ''' the combined value, and SecondCapturedAt is then read back from the picker.
        ''' </summary>
        Private Function BuildRecord() As TimingState
            Dim item As ItemRecord
            Dim record As TimingState = New TimingState()
            Dim currentTime As DateTime = GetCurrentTime()
            ' Formats the picker value with a resource-defined pattern and parses it back, so
            ' pickedDate keeps only what that pattern preserves.
            Dim pickedDate As DateTime = ParseDate(FormatValue(GetPickerDate(GetDateTimePicker1(Me)), LookupResource(25520)))
            ' The current Hour, Minute and Second are appended to the formatted date with
            ' resource-defined separators. The joined text is then parsed and written back to the
            ' picker.
            SetPickerDate(GetDateTimePicker1(Me), ParseDate(JoinStrings(New String() {FormatDateAsText(pickedDate), LookupResource(4334), IntToString(currentTime.Hour), LookupResource(25544), IntToString(currentTime.Minute), LookupResource(25544), IntToString(currentTime.Second), ""})))
            record.SecondCapturedAt = ParseDate(FormatValue(GetPickerDate(GetDateTimePicker1(Me)), LookupResource(16046)))
            record.Caption = GetTextBoxText(GetTextBox1(Me))
            record.Subtitle = GetComboText(GetComboBox1(Me))
            ' The text goes through ParseNumber, FormatNumber and ParseDouble, so the stored score
            ' is whatever survives that formatting round trip; ScoreTwo below does the same.
            record.ScoreOne = ParseDouble(FormatNumber(ParseNumber(GetTextBoxText(GetTextBox2(Me)))))
            record.ScoreTwo = ParseDouble(FormatNumber(ParseNumber(GetTextBoxText(GetTextBox3(Me)))))
            record.Suffix = GetComboText(GetComboBox2(Me))
            record.Tooltip = GetComboText(GetComboBox4(Me))
            record.Hint = GetTextBoxText(GetTextBox8(Me))
            record.Placeholder = GetTextBoxText(GetTextBox7(Me))
            record.Notes = GetComboText(GetComboBox3(Me))
            record.Title = GetTextBoxText(GetTextBox10(Me))
            record.Heading = GetTextBoxText(GetTextBox9(Me))
            record.Description = GetTextBoxText(GetTextBox4(Me))
            record.Comment = GetTextBoxText(GetTextBox5(Me))
            record.Remark = GetTextBoxText(GetTextBox6(Me))
            item = New ItemRecord()
            ' When ComboBox1 has text, Header and Footer come from converting it.
            If CompareStrings(record.Subtitle, "", False) <> 0 Then
                item = ConvertViaHelper(record.Subtitle)
                record.Header = item.Keyword1
                record.Footer = item.Title
            End If
            ' Fallback when ComboBox1 yielded no Header (or was empty) but TextBox9 has text. For
            ' example, Subtitle "" and Heading "H" give Header and Footer from
            ' ConvertViaHelper("H").
            If CompareStrings(record.Header, "", False) = 0 And CompareStrings(record.Heading, "", False) <> 0 Then
                item = ConvertViaHelper(record.Heading)
                record.Header = item.Keyword1
                record.Footer = item.Title
            End If
            ' FirstCapturedAt is taken at the end of building, separately from currentTime read at
            ' the start.
            record.FirstCapturedAt = GetCurrentTime()
            Return record
        End Function

        ''' <summary>
        ''' Clears inputs for the next entry. When checked, CheckBox1 keeps ComboBox2, TextBox7 and
        ''' TextBox8; CheckBox2 keeps ComboBox3, TextBox9 and TextBox10; CheckBox4 keeps TextBox4
        ''' and TextBox5. TextBox1, ComboBox1, TextBox2, TextBox3 and TextBox6 are cleared every
        ''' time.
        ''' </summary>
        Private Sub ClearFields()
            If Not GetCheckBoxChecked(GetCheckBox1(Me)) Then
                SetComboBoxText(GetComboBox2(Me), "")
                SetTextBoxText(GetTextBox8(Me), "")
                SetTextBoxText(GetTextBox7(Me), "")
            End If
            If Not GetCheckBoxChecked(GetCheckBox2(Me)) Then
                SetComboBoxText(GetComboBox3(Me), "")
                SetTextBoxText(GetTextBox10(Me), "")
                SetTextBoxText(GetTextBox9(Me), "")
            End If
            If Not GetCheckBoxChecked(GetCheckBox4(Me)) Then
                SetTextBoxText(GetTextBox4(Me), "")
                SetTextBoxText(GetTextBox5(Me), "")
            End If
            SetTextBoxText(GetTextBox1(Me), "")
            SetComboBoxText(GetComboBox1(Me), "")
            SetTextBoxText(GetTextBox2(Me), "")
            SetTextBoxText(GetTextBox3(Me), "")
            SetTextBoxText(GetTextBox6(Me), "")
        End Sub

        ''' <summary>
        ''' Delegates to ResetFormState, the same call SaveRecord makes after a successful store.
        ''' </summary>
        Private Sub ResetForm(ByVal sender As Object, ByVal e As EventArgs)
            ResetFormState(Me)
        End Sub

        ''' <summary>
        ''' TextBox1's trimmed text must be non-empty; if it is empty, a message is shown without
        ''' any prompt. After the user confirms with OK, IsStateReady is checked first and
        ''' IsStateActive only if that is false, each with its own message, and a third message
        ''' appears when neither holds. Any dialog result other than OK does nothing.
        ''' </summary>
        Private Sub ConfirmAndProcess(ByVal sender As Object, ByVal e As EventArgs)
            If CompareStrings(TrimText(GetTextBoxText(GetTextBox1(Me))), "", False) <> 0 Then
                Dim prompt As PromptForm = New PromptForm(ConcatStrings(LookupResource(25550), TrimText(GetTextBoxText(GetTextBox1(Me)))), LookupResource(16034))
                If ShowFormDialog(prompt) = DialogResult.OK Then
                    If IsStateReady(TrimText(GetTextBoxText(GetTextBox1(Me)))) Then
                        Dim message As DraggableForm = New DraggableForm(LookupResource(25568), LookupResource(3332))
                        ShowFormDialog(message)
                    ElseIf IsStateActive(TrimText(GetTextBoxText(GetTextBox1(Me)))) Then
                        Dim message As DraggableForm = New DraggableForm(LookupResource(25600), LookupResource(3332))
                        ShowFormDialog(message)
                    Else
                        Dim message As DraggableForm = New DraggableForm(LookupResource(25614), LookupResource(3332))
                        ShowFormDialog(message)
                    End If
                End If
            Else
                Dim message As DraggableForm = New DraggableForm(LookupResource(25628), LookupResource(3332))
                ShowFormDialog(message)
            End If
        End Sub

        ''' <summary>
        ''' LookupValue resolves ComboBox1's text. A non-empty result replaces the text and moves
        ''' focus to TextBox2; an empty result leaves both text and focus unchanged.
        ''' </summary>
        Private Sub ResetInputText(ByVal sender As Object, ByVal e As EventArgs)
            Dim resolvedValue As String = ""
            resolvedValue = LookupValue(GetComboText(GetComboBox1(Me)))
            If CompareStrings(resolvedValue, "", False) <> 0 Then
                SetComboBoxText(GetComboBox1(Me), resolvedValue)
                FocusControl(GetTextBox2(Me))
            End If
        End Sub

        ''' <summary>
        ''' Each quick-action handler sends a resource-defined keystroke sequence through
        ''' SendKeystrokes; the five handlers differ only in the resource they use.
        ''' </summary>
        Private Sub OnQuickAction1Click(ByVal sender As Object, ByVal e As EventArgs)
            SendKeystrokes(LookupResource(23744))
        End Sub

        Private Sub OnQuickAction2Click(ByVal sender As Object, ByVal e As EventArgs)
            SendKeystrokes(LookupResource(23752))
        End Sub

        Private Sub OnQuickAction3Click(ByVal sender As Object, ByVal e As EventArgs)
            SendKeystrokes(LookupResource(23760))
        End Sub

        Private Sub OnQuickAction4Click(ByVal sender As Object, ByVal e As EventArgs)
            SendKeystrokes(LookupResource(23768))
        End Sub

        Private Sub OnQuickAction5Click(ByVal sender As Object, ByVal e As EventArgs)
            SendKeystrokes(LookupResource(23776))
        End Sub

        ''' <summary>
        ''' Filters keys against TextBox3's current text. Enter moves focus to ComboBox2. Otherwise
        ''' only digits, backspace (ChrW(8)) and the separator character from resource 24754 are
        ''' admitted. The separator is refused when the text already contains it or is empty. For
        ''' example, typing the separator into "" is blocked, into "12" it is accepted, and a second
        ''' one is refused.
        ''' </summary>
        Private Sub ValidateKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            Dim isAllowed As Boolean
            Dim isMatch As Boolean
            If GetKeyPressChar(e) = ChrW(13) Then
                SetKeyPressHandled(e, True)
                FocusControl(GetComboBox2(Me))
            Else
                ' Or evaluates every operand, so the separator comparison runs even for digits.
                isAllowed = IsDigitChar(GetKeyPressChar(e)) Or GetKeyPressChar(e) = ChrW(8) Or CompareStrings(CharToText(GetKeyPressChar(e)), LookupResource(24754), False) = 0
                If isAllowed Then
                    ' A FindSubstring result above zero is treated as the separator already being
                    ' present, so the key is blocked.
                    isMatch = CompareStrings(CharToText(GetKeyPressChar(e)), LookupResource(24754), False) = 0 And FindSubstring(GetTextBoxText(GetTextBox3(Me)), LookupResource(24754), CompareMethod.Binary) > 0
                    If isMatch Then
                        SetKeyPressHandled(e, True)
                    Else
                        isMatch = CompareStrings(CharToText(GetKeyPressChar(e)), LookupResource(24754), False) = 0
                        If isMatch Then
                            isAllowed = GetStringLength(GetTextBoxText(GetTextBox3(Me))) > 0
                            If isAllowed Then
                                SetKeyPressHandled(e, False)
                            Else
                                SetKeyPressHandled(e, True)
                            End If
                        Else
                            ' When TextBox3 holds exactly the resource-4322 string and that same
                            ' character is typed, the key is blocked, so that lone character
                            ' cannot be entered twice in a row from an otherwise empty field.
                            isMatch = CompareStrings(GetTextBoxText(GetTextBox3(Me)), LookupResource(4322), False) = 0 And CompareStrings(CharToText(GetKeyPressChar(e)), LookupResource(4322), False) = 0
                            If isMatch Then
                                SetKeyPressHandled(e, True)
                            Else
                                SetKeyPressHandled(e, False)
                            End If
                        End If
                    End If
                Else
                    ' Any key outside the allowed set, such as a letter, is swallowed.
                    SetKeyPressHandled(e, True)
                End If
            End If
        End Sub

    End Class
End Namespace
