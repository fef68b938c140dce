' Handles the record fields of the main form: a key filter limits what can be typed into the
' fourth text box, and key, mouse and button handlers check the fields before starting background
' workers. ReadItemData and ApplyItemData move field values between the controls and a
' SessionState, with _currentId carried as Position. The click, save, delete and export handlers
' leave a label in _pendingText, which StartBackgroundWork reads to build the value passed to
' LoadDataTable for the grid. Each worker start first enables progress reporting and cancellation
' and is skipped while that worker is busy.
Imports System.ComponentModel
Imports App.Dialogs
Imports App.Dialogs3
Imports App.State

Namespace App.Forms6
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' Filters keys for the fourth text box by setting Handled, which rejects the key, or
        ''' clearing it, which accepts the key. The checks run in a fixed order and the first one
        ''' that decides ends the method.
        ''' </summary>
        Private Sub HandleEditKeyPress(sender As Object, e As KeyPressEventArgs)
            Dim isSuc, isMatch As Boolean
            ' Only a digit, backspace (ChrW(8)) or the character in resource 24754 can pass. Every
            ' other key is rejected here. Or evaluates all three tests.
            isSuc = IsDigitChar(GetKeyPressChar(e)) Or GetKeyPressChar(e) = ChrW(8) Or CompareStringsWithMode(ConvertCharToString(GetKeyPressChar(e)), GetResourceString(24754), False) = 0
            If Not isSuc Then
                SetKeyPressHandled(e, True)
                Exit Sub
            End If
            ' A second copy of the resource 24754 character is refused. FindSubstringPosition is
            ' compared with > 0, so a copy found at the first position also counts.
            isMatch = CompareStringsWithMode(ConvertCharToString(GetKeyPressChar(e)), GetResourceString(24754), False) = 0 And FindSubstringPosition(GetTextBoxText(GetFourthTextBox(Me)), GetResourceString(24754), CompareMethod.Binary) > 0
            If isMatch Then
                SetKeyPressHandled(e, True)
                Exit Sub
            End If
            ' Reaching here with that character means the text does not hold it yet. It is
            ' accepted only when the box is non-empty, so it can never be the first character:
            ' with an empty box the length is 0 and the key is rejected.
            isMatch = CompareStringsWithMode(ConvertCharToString(GetKeyPressChar(e)), GetResourceString(24754), False) = 0
            If isMatch Then
                isSuc = GetStringLength(GetTextBoxText(GetFourthTextBox(Me))) > 0
                If isSuc Then
                    SetKeyPressHandled(e, False)
                Else
                    SetKeyPressHandled(e, True)
                End If
                Exit Sub
            End If
            ' Digits and backspace end up here. A key equal to resource 4322 is blocked only when
            ' the whole text already equals resource 4322. Every other key is accepted.
            isMatch = CompareStringsWithMode(GetTextBoxText(GetFourthTextBox(Me)), GetResourceString(4322), False) = 0 And CompareStringsWithMode(ConvertCharToString(GetKeyPressChar(e)), GetResourceString(4322), False) = 0
            If isMatch Then
                SetKeyPressHandled(e, True)
            Else
                SetKeyPressHandled(e, False)
            End If
        End Sub

        ''' <summary>
        ''' Binds the DataTable passed as sender to the record grid. The fourth label then shows the
        ''' grid's own row count rather than a separate total.
        ''' </summary>
        Private Sub LoadDataTable(sender As DataTable, e As EventArgs)
            SetGridDataSource(GetRecordGrid(Me), sender)
            SetLabelText(GetLabel4Control(Me), ConvertIntToString(GetGridRowCount(GetRecordGrid(Me))))
        End Sub

        Private Sub RebuildListItems(sender As Object, e As RunWorkerCompletedEventArgs)
            Dim btmp As ListViewItem
            Dim isReady As Boolean
            ClearListViewItems(GetListViewItems(GetRecordListView(Me)))
            ' The list is refilled only when _isBusy is True. Otherwise it stays empty after the
            ' clear.
            isReady = _isBusy
            If isReady Then
                For x As Long = 0 To GetArrayUpperBound(_items, 1)
                    ' _items is read as an Object array of Strings. Each element becomes the text
                    ' of one list item.
                    btmp = New ListViewItem(DirectCast(DirectCast(_items, Object())(CInt(x)), String))
                    AddListViewItem(GetListViewItems(GetRecordListView(Me)), btmp)
                Next
            End If
            SetWorkerReportsProgress(GetCachedRows(Me), True)
            SetWorkerSupportsCancellation(GetCachedRows(Me), True)
            ' The cached-rows worker is started again only if it is idle, so this completion can
            ' begin a new run but never a second concurrent one.
            isReady = Not IsWorkerBusy(GetCachedRows(Me))
            If Not isReady Then Exit Sub
            StartWorker(GetCachedRows(Me))
        End Sub

        ''' <summary>
        ''' Acts only on Enter (ChrW(13)) and picks a worker based on whether the search box is
        ''' empty.
        ''' </summary>
        Private Sub HandleSearchKeyPress(sender As Object, e As KeyPressEventArgs)
            Dim isEnter, isIdle As Boolean
            isEnter = GetKeyPressChar(e) = ChrW(13)
            If Not isEnter Then Exit Sub
            ' With empty search text, the progress control is sent to the fifth panel and the
            ' form-state worker is started. Any other text starts the pending-rows worker instead.
            isIdle = CompareStringsWithMode(GetTextBoxText(GetSearchTextBox(Me)), "", False) = 0
            If isIdle Then
                SendObjectToTarget(GetLoadProgress(Me), GetFifthPanel(Me))
                SetWorkerReportsProgress(GetFormState(Me), True)
                SetWorkerSupportsCancellation(GetFormState(Me), True)
                isIdle = Not IsWorkerBusy(GetFormState(Me))
                If isIdle Then
                    StartWorker(GetFormState(Me))
                End If
            Else
                SetWorkerReportsProgress(GetPendingRows(Me), True)
                SetWorkerSupportsCancellation(GetPendingRows(Me), True)
                isIdle = Not IsWorkerBusy(GetPendingRows(Me))
                If isIdle Then
                    StartWorker(GetPendingRows(Me))
                End If
            End If
            ' Enter is marked handled in both branches, even when the chosen worker was busy and
            ' did not start.
            SetKeyPressHandled(e, True)
        End Sub

        ''' <summary>
        ''' Fills the list the same way as RebuildListItems but starts no further worker. It clears
        ''' first, so the new items replace the old contents.
        ''' </summary>
        Private Sub AppendListItems(sender As Object, e As RunWorkerCompletedEventArgs)
            Dim btmp As ListViewItem
            Dim isReady As Boolean
            ClearListViewItems(GetListViewItems(GetRecordListView(Me)))
            isReady = _isBusy
            If Not isReady Then Exit Sub
            For x As Long = 0 To GetArrayUpperBound(_items, 1)
                btmp = New ListViewItem(DirectCast(DirectCast(_items, Object())(CInt(x)), String))
                AddListViewItem(GetListViewItems(GetRecordListView(Me)), btmp)
            Next
        End Sub

        Private Sub HandleMouseClick(sender As Object, e As MouseEventArgs)
            Dim hasSel As Boolean
            hasSel = Not (GetSelectedItemCount(GetListViewSelectedItems(GetRecordListView(Me))) = 0)
            If Not hasSel Then Exit Sub
            ' Only the first sub-item of the first selected item is used. It is stored before the
            ' busy check, so it is stored even when no worker starts.
            _pendingText = GetSubItemText(GetSubItemAt(GetListViewItemSubItems(GetSelectedItemAt(GetListViewSelectedItems(GetRecordListView(Me)), 0)), 0))
            SetWorkerReportsProgress(GetCachedRows(Me), True)
            SetWorkerSupportsCancellation(GetCachedRows(Me), True)
            hasSel = Not IsWorkerBusy(GetCachedRows(Me))
            If Not hasSel Then Exit Sub
            ' The progress control is reset to 0, given the resource 47868 message, cleared and
            ' shown only after the worker is known to be idle.
            SendLongToTarget(GetLoadProgress(Me), 0)
            SendMessageToTarget(GetLoadProgress(Me), GetResourceString(47868))
            ClearTarget(GetLoadProgress(Me))
            SetControlVisible(GetLoadProgress(Me), True)
            StartWorker(GetCachedRows(Me))
        End Sub

        Private Sub StartBackgroundWork(sender As Object, e As DoWorkEventArgs)
            Dim hasText As Boolean
            ' A _pendingText that is empty after trimming loads nothing and leaves the grid as it
            ' was.
            hasText = Not (CompareStringsWithMode(TrimString(_pendingText), "", False) = 0)
            If Not hasText Then Exit Sub
            ' LoadDataTable is called through InvokeControlDelegate on the form, not directly. Its
            ' argument is built from _pendingText.
            InvokeControlDelegate(Me, New EventHandler(AddressOf LoadDataTable), New Object() {ConvertToLyValue(_pendingText)})
        End Sub

        Private Sub OnWorkCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
            ' Only hides the progress control. The grid and list are left unchanged.
            SetControlVisible(GetLoadProgress(Me), False)
        End Sub

        Private Sub HandleFormLoad2(sender As Object, e As EventArgs)
            Dim hasText As Boolean
            ' Nothing starts when the main text box is empty.
            hasText = Not (CompareStringsWithMode(GetTextBoxText(GetMainTextBox(Me)), "", False) = 0)
            If Not hasText Then Exit Sub
            SetWorkerReportsProgress(GetAdditionalValue(Me), True)
            SetWorkerSupportsCancellation(GetAdditionalValue(Me), True)
            hasText = Not IsWorkerBusy(GetAdditionalValue(Me))
            If Not hasText Then Exit Sub
            SendLongToTarget(GetLoadProgress(Me), 0)
            SendMessageToTarget(GetLoadProgress(Me), GetResourceString(47868))
            ClearTarget(GetLoadProgress(Me))
            SetControlVisible(GetLoadProgress(Me), True)
            StartWorker(GetAdditionalValue(Me))
        End Sub

        Private Sub RunQueryWork(sender As Object, e As DoWorkEventArgs)
            ' Takes the key straight from the main text box without a blank check; that check is
            ' made in HandleFormLoad2.
            InvokeControlDelegate(Me, New EventHandler(AddressOf LoadDataTable), New Object() {ConvertToLyPlainValue(GetTextBoxText(GetMainTextBox(Me)))})
        End Sub

        Private Sub OnQueryCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
            SetControlVisible(GetLoadProgress(Me), False)
        End Sub

        ''' <summary>
        ''' Collects the current field values into a new SessionState. Ratio and Scale are parsed
        ''' from the third and fourth text boxes.
        ''' </summary>
        Private Function ReadItemData() As SessionState
            Dim bs As New SessionState
            With bs
                .Label = GetTextBoxText(GetMainTextBox(Me))
                .Ratio = ParseDoubleValue(GetTextBoxText(GetThirdTextBox(Me)))
                .Scale = ParseDoubleValue(GetTextBoxText(GetFourthTextBox(Me)))
                .Title = GetComboBoxText(GetFirstComboBox(Me))
                .Source = GetComboBoxText(GetSecondComboBox(Me))
                .Position = _currentId
            End With
            Return bs
        End Function

        ''' <summary>
        ''' Reverses ReadItemData and also overwrites _currentId. A later ReadItemData therefore
        ''' returns the Position applied here.
        ''' </summary>
        Private Sub ApplyItemData(sender As SessionState)
            With sender
                SetTextBoxText(GetMainTextBox(Me), .Label)
                SetTextBoxText(GetThirdTextBox(Me), ConvertDoubleToString(.Ratio))
                SetTextBoxText(GetFourthTextBox(Me), ConvertDoubleToString(.Scale))
                SetComboBoxText(GetFirstComboBox(Me), .Title)
                SetComboBoxText(GetSecondComboBox(Me), .Source)
                _currentId = .Position
            End With
        End Sub

        Private Sub HandleSaveClick(sender As Object, e As EventArgs)
            Dim bs As New SessionState
            Dim doneBox, validBox, keyBox As DraggableForm
            Dim hasKey, isReady As Boolean
            bs = ReadItemData()
            ' A Position that fails IsLongValid stops the save. It shows the same resource 27688
            ' message as the IsValueValid failure below.
            hasKey = IsLongValid(bs.Position)
            If Not hasKey Then
                keyBox = New DraggableForm(GetResourceString(27688), GetResourceString(3332))
                ShowFormDialog(keyBox)
                Exit Sub
            End If
            isReady = IsValueValid(bs)
            If Not isReady Then
                validBox = New DraggableForm(GetResourceString(27688), GetResourceString(3332))
                ShowFormDialog(validBox)
                Exit Sub
            End If
            ' Hands the label to StartBackgroundWork through _pendingText.
            _pendingText = bs.Label
            SetWorkerReportsProgress(GetCachedRows(Me), True)
            SetWorkerSupportsCancellation(GetCachedRows(Me), True)
            isReady = Not IsWorkerBusy(GetCachedRows(Me))
            If isReady Then
                StartWorker(GetCachedRows(Me))
            End If
            ' The confirmation appears whether or not the cached-rows worker was started.
            doneBox = New DraggableForm(GetResourceString(27674), GetResourceString(3332))
            ShowFormDialog(doneBox)
        End Sub

        Private Sub HandleDeleteClick(sender As Object, e As EventArgs)
            Dim bs As New SessionState
            Dim existBox, doneBox, failBox, emptyBox As DraggableForm
            Dim hasLabel, isOk As Boolean
            bs = ReadItemData()
            ' A label that is empty after TrimText stops the method with the resource 23724
            ' message.
            hasLabel = Not (CompareStringsWithMode(TrimText(bs.Label), "", False) = 0)
            If Not hasLabel Then
                emptyBox = New DraggableForm(GetResourceString(23724), GetResourceString(3332))
                ShowFormDialog(emptyBox)
                Exit Sub
            End If
            ' If IsWithinRange returns True, the method stops with the resource 47896 message
            ' before CheckCellValue is consulted.
            isOk = IsWithinRange(bs.Label, bs.Ratio, bs.Scale)
            If isOk Then
                existBox = New DraggableForm(GetResourceString(47896), GetResourceString(3332))
                ShowFormDialog(existBox)
                Exit Sub
            End If
            isOk = CheckCellValue(bs)
            If Not isOk Then
                failBox = New DraggableForm(GetResourceString(34854), GetResourceString(3332))
                ShowFormDialog(failBox)
                Exit Sub
            End If
            _pendingText = bs.Label
            SetWorkerReportsProgress(GetFormState(Me), True)
            SetWorkerSupportsCancellation(GetFormState(Me), True)
            isOk = Not IsWorkerBusy(GetFormState(Me))
            If isOk Then
                StartWorker(GetFormState(Me))
            End If
            ' As in HandleSaveClick, this message appears even when the form-state worker was
            ' busy.
            doneBox = New DraggableForm(GetResourceString(34840), GetResourceString(3332))
            ShowFormDialog(doneBox)
        End Sub

        Private Sub HandleExportClick(sender As Object, e As EventArgs)
            Dim bs As New SessionState
            Dim ifJl As PromptForm
            Dim doneBox, failBox, missBox As DraggableForm
            Dim isFound, isOut As Boolean
            bs = ReadItemData()
            ' IsWithinRange must be True here, the opposite of the test in HandleDeleteClick.
            isFound = IsWithinRange(bs.Label, bs.Ratio, bs.Scale)
            If Not isFound Then
                missBox = New DraggableForm(GetResourceString(25614), GetResourceString(3332))
                ShowFormDialog(missBox)
                Exit Sub
            End If
            ' Builds six parts: resource 47922, the label, resource 4334, Ratio, resource 4334,
            ' Scale. For label A, Ratio 1.5 and Scale 2, this joins those resources around A, the
            ' text for 1.5 and the text for 2.
            Dim Strs(5) As String
            Strs(0) = GetResourceString(47922)
            Strs(1) = bs.Label
            Strs(2) = GetResourceString(4334)
            Strs(3) = ConvertDoubleToString(bs.Ratio)
            Strs(4) = GetResourceString(4334)
            Strs(5) = ConvertDoubleToString(bs.Scale)
            ifJl = New PromptForm(ConcatStrings(Strs), GetResourceString(16034))
            ' Any result other than OK ends the export silently.
            isFound = ShowFormDialog(ifJl) = DialogResult.OK
            If Not isFound Then Exit Sub
            ' After the user confirms, IsOutOfRange must be True. Otherwise the same resource
            ' 25614 message as the first check is shown.
            isOut = IsOutOfRange(bs.Label, bs.Ratio, bs.Scale)
            If Not isOut Then
                failBox = New DraggableForm(GetResourceString(25614), GetResourceString(3332))
                ShowFormDialog(failBox)
                Exit Sub
            End If
            _pendingText = bs.Label
            SetWorkerReportsProgress(GetFormState(Me), True)
            SetWorkerSupportsCancellation(GetFormState(Me), True)
            isOut = Not IsWorkerBusy(GetFormState(Me))
            If isOut Then
                StartWorker(GetFormState(Me))
            End If
            ' The resource 25600 confirmation appears even when the form-state worker was busy.
            doneBox = New DraggableForm(GetResourceString(25600), GetResourceString(3332))
            ShowFormDialog(doneBox)
        End Sub
    End Class
End Namespace
