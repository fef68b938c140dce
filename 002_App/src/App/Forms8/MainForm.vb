' Validates a number range typed into two text boxes, splits the first entry into a leading prefix
' and a numeric tail, and walks every number in the range while updating a progress control and
' filling a shared TimestampTracker. OnGenerateClicked and OnSaveClicked run the same range walk
' but differ in the checks before it and the calls made for each number, and both end by building
' a StatusRecord. OnGenerateClicked and OnFormLoad each reset _cachedResult and start the
' background worker only when it is not already busy. The remaining handlers export the grid, send
' resource text as keystrokes and set up combo box autocompletion.
Namespace App.Forms8
    Partial Class MainForm
        Inherits Form

        ''' <summary>
        ''' Set to a one-element String array, whose single element is Nothing, right before each
        ''' worker start in OnFormLoad and OnGenerateClicked.
        ''' </summary>
        Private _cachedResult As Object

        Private Sub OnGenerateClicked(e As Object, o As EventArgs)
            ' Checks run in order: the combo text, then the first box, then the second box, each
            ' of which must be non-empty (the two boxes are trimmed, the combo is not). Each
            ' failure shows its own resource message from the matching Else branch, with the
            ' caption in resource 3332.
            If CompareStrings(GetComboText(GetComboBox1(Me)), "", False) <> 0 Then
                If CompareStrings(TrimText(GetTextBoxText(GetTextBox1(Me))), "", False) <> 0 Then
                    If CompareStrings(TrimText(GetTextBoxText(GetTextBox2(Me))), "", False) <> 0 Then
                        ' When IsValidInput rejects the combo text the user can still continue.
                        ' Only a No answer aborts, and that Return also skips the closing
                        ' SetControlVisible call.
                        If Not IsValidInput(GetComboText(GetComboBox1(Me))) Then
                            Dim confirm As New App.Dialogs3.PromptForm(CStr(ConcatThreeStrings(GetResourceObject(70038), GetComboText(GetComboBox1(Me)), GetResourceObject(70050))), CStr(GetResourceObject(16034)))
                            If ShowFormDialog(confirm) = DialogResult.No Then
                                Return
                            End If
                        End If
                        ' Both trimmed entries must have the same length, because the last
                        ' number's tail is cut using the first entry's length.
                        If GetTextLength(TrimText(GetTextBoxText(GetTextBox1(Me)))) <> GetTextLength(TrimText(GetTextBoxText(GetTextBox2(Me)))) Then
                            ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70078)), CStr(GetResourceObject(3332))))
                        Else
                            ' Prepares the progress control before the loop, with a limit of 1 and
                            ' a name resource. ExportRange then reports progress for each number.
                            ApplyExportLimit(GetMyProgress1(Me), 1)
                            ApplyExportName(GetMyProgress1(Me), GetResourceObject(70096))
                            FinishExport(GetMyProgress1(Me))
                            SetControlVisible(GetMyProgress1(Me), True)
                            Dim tracker As New Global.Timing.TimestampTracker()
                            Dim firstNumberText As String = CStr(TrimText(GetTextBoxText(GetTextBox1(Me))))
                            Dim lastNumberText As String = CStr(TrimText(GetTextBoxText(GetTextBox2(Me))))
                            Dim prefix As String = ""
                            Dim prefixLength As Long = 0
                            Dim index As Long
                            ' Finds the first 1-based position for which CheckFormText returns
                            ' True, and everything before it becomes the prefix. If no character
                            ' matches, the loop ends with index one past the length, so
                            ' prefixLength equals the whole length and the numeric tail is empty.
                            For index = 1 To GetStringLength(firstNumberText)
                                If CheckFormText(Me, GetMidText(firstNumberText, CInt(index), 1)) Then
                                    Exit For
                                End If
                            Next
                            prefixLength = index - 1
                            If prefixLength > 0 Then
                                prefix = CStr(GetLeftText(firstNumberText, CInt(prefixLength)))
                            End If
                            ' Example: entries "AB0012" and "AB0015", with CheckFormText first
                            ' True at position 3, give prefixLength 2, prefix "AB" and tails
                            ' "0012" and "0015". If ParseVal reads those as 12 and 15, RoundValue
                            ' keeps them at 12 and 15. The second entry's prefix is cut off by
                            ' length and never compared.
                            Dim firstNumber As Long = CLng(RoundValue(ParseVal(GetRightText(firstNumberText, CInt(GetStringLength(firstNumberText) - prefixLength)))))
                            Dim lastNumber As Long = CLng(RoundValue(ParseVal(GetRightText(lastNumberText, CInt(GetStringLength(firstNumberText) - prefixLength)))))
                            ' Allowed spans are 0 to 9999, so one run handles between 1 and 10000
                            ' numbers, and equal numbers give a single pass.
                            If lastNumber - firstNumber >= 10000 Then
                                ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70116)), CStr(GetResourceObject(3332))))
                            ElseIf lastNumber - firstNumber < 0 Then
                                ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70150)), CStr(GetResourceObject(3332))))
                            Else
                                ' With 12 to 15, number - firstNumber runs from 0 to 3 against a
                                ' total of 4, which feeds both ExportRange and the progress title.
                                For number As Long = firstNumber To lastNumber
                                    ' Called once for each number, before that number's progress
                                    ' update.
                                    ProcessPendingEvents()
                                    ExportRange(GetMyProgress1(Me), number - firstNumber, lastNumber - firstNumber + 1)
                                    ' BuildFormValue receives the formatted number, prefixLength
                                    ' and the first entry's full length, the same kinds of
                                    ' argument BuildSegment takes. The prefix is then put back in
                                    ' front of its result.
                                    Dim segment As String = CStr(ConcatStrings(prefix, BuildFormValue(Me, FormatLong(number), prefixLength, GetStringLength(firstNumberText))))
                                    ' One tracker is reused for the whole loop. Its three fields
                                    ' are overwritten on each pass before IsNullValue or
                                    ' IsZeroValue receives it.
                                    tracker.FirstText = segment
                                    ' The picker date is formatted with the pattern held in
                                    ' resource 16046 and parsed back. Only what that pattern keeps
                                    ' reaches StartTime.
                                    tracker.StartTime = ParseDate(FormatValue(GetPickerDate(GetDateTimePicker1(Me)), GetResourceObject(16046)))
                                    tracker.SecondText = GetComboText(GetComboBox1(Me))
                                    ApplyExportTitle(GetMyProgress1(Me), JoinStrings(New String() {CStr(GetResourceObject(70180)), segment, CStr(GetResourceObject(26670)), CStr(FormatLong(number - firstNumber)), CStr(GetResourceObject(26686)), CStr(FormatLong(lastNumber - firstNumber + 1))}))
                                    ' Segments for which IsEmptyValue is True go to IsNullValue,
                                    ' and all others go to IsZeroValue.
                                    If IsEmptyValue(segment) Then
                                        IsNullValue(tracker)
                                    Else
                                        IsZeroValue(tracker)
                                    End If
                                Next
                                ' One StatusRecord covers the whole run, using the raw trimmed
                                ' entries rather than the per-number segments. IsValidPattern is
                                ' called only when MatchesPattern returns False for its four
                                ' fields.
                                Dim record As New Records3.StatusRecord()
                                record.Title = TrimText(GetTextBoxText(GetTextBox1(Me)))
                                record.Description = TrimText(GetTextBoxText(GetTextBox2(Me)))
                                record.Owner = GetComboText(GetComboBox1(Me))
                                record.Status = GetResourceObject(10506)
                                If Not MatchesPattern(record.Title, record.Description, record.Owner, record.Status) Then
                                    IsValidPattern(record)
                                End If
                                ' The worker is set up for progress reports and cancellation every
                                ' time. If it is already busy, no new run starts and _cachedResult
                                ' keeps its earlier value.
                                SetWorkerReportsProgress(ReadFormName(Me), True)
                                SetWorkerSupportsCancellation(ReadFormName(Me), True)
                                If Not GetWorkerIsBusy(ReadFormName(Me)) Then
                                    _cachedResult = New String(0) {}
                                    StartWorkerAsync(ReadFormName(Me))
                                End If
                                ' Hides the progress control before the completion message is
                                ' shown.
                                SetControlVisible(GetMyProgress1(Me), False)
                                ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70202)), CStr(GetResourceObject(3332))))
                            End If
                        End If
                    Else
                        ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70224)), CStr(GetResourceObject(3332))))
                    End If
                Else
                    ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70246)), CStr(GetResourceObject(3332))))
                End If
            Else
                ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70268)), CStr(GetResourceObject(3332))))
            End If
            ' Reached by every path except the early Return after a No answer, so the progress
            ' control is hidden even when a check failed.
            SetControlVisible(GetMyProgress1(Me), False)
        End Sub

        Public Function TryProcess(ByVal e As String) As Boolean
            Try
                ToDoubleValue(e)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Left-pads e with the first missing characters of the resource 70290 string, so that the
        ''' prefix plus the result reaches totalLength. Example: totalLength 6, prefixLength 2 and e
        ''' "13" give missing 2, so two padding characters go in front. When e already fills or
        ''' exceeds the space, missing is zero or negative and e is returned unchanged.
        ''' </summary>
        Private Function BuildSegment(ByVal e As String, ByVal prefixLength As Long, ByVal totalLength As Long) As String
            Dim padding As String = CStr(GetResourceObject(70290))
            Dim missing As Long = totalLength - prefixLength - GetStringLength(e)
            If missing > 0 Then
                Return CStr(ConcatStrings(GetLeftText(padding, CInt(missing)), e))
            End If
            Return e
        End Function

        ''' <summary>
        ''' Starts the background worker at load with the progress control shown and its limit set
        ''' to 0, where the button handlers use 1. When the worker is busy, nothing here changes.
        ''' </summary>
        Private Sub OnFormLoad(e As Object, o As EventArgs)
            SetWorkerReportsProgress(ReadFormName(Me), True)
            SetWorkerSupportsCancellation(ReadFormName(Me), True)
            If Not GetWorkerIsBusy(ReadFormName(Me)) Then
                _cachedResult = New String(0) {}
                ApplyExportLimit(GetMyProgress1(Me), 0)
                ApplyExportTitle(GetMyProgress1(Me), GetResourceObject(26188))
                FinishExport(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                StartWorkerAsync(ReadFormName(Me))
            End If
        End Sub

        ''' <summary>
        ''' Runs the same range walk as OnGenerateClicked, with some differences. There is no combo
        ''' box check or IsValidInput prompt, an OK confirmation is required first, the title
        ''' resource differs, the status resource is 10538, non-empty segments get no call, and no
        ''' worker is started.
        ''' </summary>
        Private Sub OnSaveClicked(e As Object, o As EventArgs)
            If CompareStrings(TrimText(GetTextBoxText(GetTextBox1(Me))), "", False) <> 0 Then
                If CompareStrings(TrimText(GetTextBoxText(GetTextBox2(Me))), "", False) <> 0 Then
                    If GetTextLength(TrimText(GetTextBoxText(GetTextBox1(Me)))) <> GetTextLength(TrimText(GetTextBoxText(GetTextBox2(Me)))) Then
                        ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70078)), CStr(GetResourceObject(3332))))
                    Else
                        Dim confirm As New App.Dialogs3.PromptForm(CStr(GetResourceObject(70334)), CStr(GetResourceObject(16034)))
                        ' Any answer other than OK ends the method after the closing hide.
                        If ShowFormDialog(confirm) = DialogResult.OK Then
                            ApplyExportLimit(GetMyProgress1(Me), 1)
                            ApplyExportName(GetMyProgress1(Me), GetResourceObject(70096))
                            FinishExport(GetMyProgress1(Me))
                            SetControlVisible(GetMyProgress1(Me), True)
                            Dim tracker As New Global.Timing.TimestampTracker()
                            Dim firstNumberText As String = CStr(TrimText(GetTextBoxText(GetTextBox1(Me))))
                            Dim lastNumberText As String = CStr(TrimText(GetTextBoxText(GetTextBox2(Me))))
                            Dim prefix As String = ""
                            Dim prefixLength As Long = 0
                            Dim index As Long
                            For index = 1 To GetStringLength(firstNumberText)
                                If CheckFormText(Me, GetMidText(firstNumberText, CInt(index), 1)) Then
                                    Exit For
                                End If
                            Next
                            prefixLength = index - 1
                            If prefixLength > 0 Then
                                prefix = CStr(GetLeftText(firstNumberText, CInt(prefixLength)))
                            End If
                            Dim firstNumber As Long = CLng(RoundValue(ParseVal(GetRightText(firstNumberText, CInt(GetStringLength(firstNumberText) - prefixLength)))))
                            Dim lastNumber As Long = CLng(RoundValue(ParseVal(GetRightText(lastNumberText, CInt(GetStringLength(firstNumberText) - prefixLength)))))
                            If lastNumber - firstNumber >= 10000 Then
                                ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70116)), CStr(GetResourceObject(3332))))
                            ElseIf lastNumber - firstNumber < 0 Then
                                ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70150)), CStr(GetResourceObject(3332))))
                            Else
                                For number As Long = firstNumber To lastNumber
                                    ProcessPendingEvents()
                                    ExportRange(GetMyProgress1(Me), number - firstNumber, lastNumber - firstNumber + 1)
                                    Dim segment As String = CStr(ConcatStrings(prefix, BuildFormValue(Me, FormatLong(number), prefixLength, GetStringLength(firstNumberText))))
                                    tracker.FirstText = segment
                                    tracker.StartTime = ParseDate(FormatValue(GetPickerDate(GetDateTimePicker1(Me)), GetResourceObject(16046)))
                                    tracker.SecondText = GetComboText(GetComboBox1(Me))
                                    ApplyExportTitle(GetMyProgress1(Me), JoinStrings(New String() {CStr(GetResourceObject(69878)), segment, CStr(GetResourceObject(26670)), CStr(FormatLong(number - firstNumber)), CStr(GetResourceObject(26686)), CStr(FormatLong(lastNumber - firstNumber + 1))}))
                                    ' Only segments for which IsEmptyValue is True reach a call
                                    ' with the tracker, through IsDefaultValue. Other segments
                                    ' only update the progress title.
                                    If IsEmptyValue(segment) Then
                                        IsDefaultValue(tracker)
                                    End If
                                Next
                                Dim record As New Records3.StatusRecord()
                                record.Title = TrimText(GetTextBoxText(GetTextBox1(Me)))
                                record.Description = TrimText(GetTextBoxText(GetTextBox2(Me)))
                                record.Owner = GetComboText(GetComboBox1(Me))
                                record.Status = GetResourceObject(10538)
                                If Not MatchesPattern(record.Title, record.Description, record.Owner, record.Status) Then
                                    IsValidPattern(record)
                                End If
                                SetControlVisible(GetMyProgress1(Me), False)
                                ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70356)), CStr(GetResourceObject(3332))))
                            End If
                        End If
                    End If
                Else
                    ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70224)), CStr(GetResourceObject(3332))))
                End If
            Else
                ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(70246)), CStr(GetResourceObject(3332))))
            End If
            SetControlVisible(GetMyProgress1(Me), False)
        End Sub

        ''' <summary>
        ''' Only calls FinishExport on the progress control. It neither hides the control nor
        ''' touches the worker.
        ''' </summary>
        Private Sub OnRefreshClicked(e As Object, o As EventArgs)
            FinishExport(GetMyProgress1(Me))
        End Sub

        ''' <summary>
        ''' Hands the grid, title resource 26216 and default file name resource 3540 to
        ''' ExportGridWithDialog. The confirmation appears only when that call returns True, so a
        ''' False result shows nothing.
        ''' </summary>
        Private Sub OnBrowseClicked(e As Object, o As EventArgs)
            Dim grid As Object = GetDataGridView1(Me)
            Dim title As Object = GetResourceObject(26216)
            Dim fileName As String = CStr(GetResourceObject(3540))
            If DataExport2.ExportHelper.ExportGridWithDialog(grid, CStr(title), fileName) Then
                ShowFormDialog(New App.Dialogs.DraggableForm(CStr(GetResourceObject(26228)), CStr(GetResourceObject(3332))))
            End If
        End Sub

        ''' <summary>
        ''' Each OpenReport handler sends its own resource string as keystrokes through SendKeysText
        ''' and does nothing else.
        ''' </summary>
        Private Sub OpenReportOne(e As Object, o As EventArgs)
            SendKeysText(GetResourceObject(23744))
        End Sub

        Private Sub OpenReportTwo(e As Object, o As EventArgs)
            SendKeysText(GetResourceObject(23752))
        End Sub

        Private Sub OpenReportThree(e As Object, o As EventArgs)
            SendKeysText(GetResourceObject(23760))
        End Sub

        Private Sub OpenReportFour(e As Object, o As EventArgs)
            SendKeysText(GetResourceObject(23768))
        End Sub

        Private Sub OpenReportFive(e As Object, o As EventArgs)
            SendKeysText(GetResourceObject(23776))
        End Sub

        ''' <summary>
        ''' SuggestAppend with ListItems makes the combo box suggest and complete entries from its
        ''' own item list.
        ''' </summary>
        Private Sub ConfigureAutoComplete(e As Object, o As EventArgs)
            SetComboAutoCompleteMode(GetComboBox1(Me), AutoCompleteMode.SuggestAppend)
            SetComboAutoCompleteSource(GetComboBox1(Me), AutoCompleteSource.ListItems)
        End Sub

        ''' <summary>
        ''' Shared entry point that only forwards to Bootstrapper.Initialize and needs no form
        ''' instance.
        ''' </summary>
        Friend Shared Sub InitializeShared()
            Startup2.Bootstrapper.Initialize()
        End Sub

    End Class
End Namespace
