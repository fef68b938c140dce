Imports System.ComponentModel

Namespace App.Forms5
    Partial Friend Class MainForm
        Inherits Form

        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
            CType(CType(GetResourceItemValue(GetResourceStore()), App.Ui.MainForm)._sourceItem, PanelShell.MainForm)._firstViewCreated = False
            UnregisterListener(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf HandlePageIndexChanged))
            UnregisterObserver(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf HandleStatusChanged))
        End Sub

        Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As EventArgs)
            RegisterListener(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf HandlePageIndexChanged))
            ApplyPendingUpdates(Me)
            RegisterObserver(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf HandleStatusChanged))
            ApplySecondaryUpdates(Me)
            SetComboBoxText(GetComboBox7(Me), GetResourceObject(16332))
            SetComboBoxText(GetComboBox5(Me), GetResourceObject(12904))
            SetTaskOption(GetMyProgress1(Me), GetPanel5(Me))
            SetWorkerReportsProgress(GetHiddenValue(Me), True)
            SetWorkerSupportsCancellation(GetHiddenValue(Me), True)
            ' A worker that is already busy is left to finish, not started a second time.
            If Not GetWorkerIsBusy(GetHiddenValue(Me)) Then
                StartBackgroundWork(GetHiddenValue(Me))
            End If
        End Sub

        Private Sub HandlePageIndexChanged(ByVal index As Integer)
            ApplyPendingUpdates(Me)
        End Sub

        Private Sub OnIdle()
        End Sub

        Private Sub OnIdleCleanup()
        End Sub

        Private Sub HandleStatusChanged(ByVal status As String)
            ApplySecondaryUpdates(Me)
        End Sub

        Private Sub LoadTableData(ByVal data As DataTable, ByVal e As EventArgs)
            SetGridDataSource(GetDataGridView1(Me), data)
            ' The count comes from the grid after binding, so it reflects the rows actually shown.
            SetLabelText(GetLabel4(Me), ConvertIntToString(GetGridRowCount(GetDataGridView1(Me))))
        End Sub

        Private Sub FillListView(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
            Dim item As ListViewItem

            ClearListViewItems(GetListViewItems(GetListView1(Me)))
            If _isLoaded Then
                ' _pageData must be an Object array of strings, or the casts fail. When _isLoaded
                ' is False the list is only cleared.
                For i As Long = 0 To GetArrayUpperBound(_pageData, 1)
                    item = New ListViewItem(DirectCast(DirectCast(_pageData, Object())(CInt(i)), String))
                    AddListViewItem(GetListViewItems(GetListView1(Me)), item)
                Next
            End If

            ' After refilling the list this handler chains into the GeneratedName worker.
            ' FillListViewFromResult does the same fill without chaining.
            SetWorkerReportsProgress(GetGeneratedName(Me), True)
            SetWorkerSupportsCancellation(GetGeneratedName(Me), True)
            If Not GetWorkerIsBusy(GetGeneratedName(Me)) Then
                StartBackgroundWork(GetGeneratedName(Me))
            End If
        End Sub

        Private Sub HandleKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If GetKeyPressChar(e) = ControlChars.Cr Then
                ' Enter with an empty TextBox2 reruns the same load as form start, on the
                ' HiddenValue worker. Any other text goes to the GeneratedKey worker instead.
                If CompareStrings(GetTextBoxText(GetTextBox2(Me)), "", False) = 0 Then
                    SetTaskOption(GetMyProgress1(Me), GetPanel5(Me))
                    SetWorkerReportsProgress(GetHiddenValue(Me), True)
                    SetWorkerSupportsCancellation(GetHiddenValue(Me), True)
                    If Not GetWorkerIsBusy(GetHiddenValue(Me)) Then
                        StartBackgroundWork(GetHiddenValue(Me))
                    End If
                Else
                    SetWorkerReportsProgress(GetGeneratedKey(Me), True)
                    SetWorkerSupportsCancellation(GetGeneratedKey(Me), True)
                    If Not GetWorkerIsBusy(GetGeneratedKey(Me)) Then
                        StartBackgroundWork(GetGeneratedKey(Me))
                    End If
                End If
                ' Marks Enter as handled so the text box does not process it further.
                SetKeyPressHandled(e, True)
            End If
        End Sub

        Private Sub FillListViewFromResult(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
            Dim item As ListViewItem

            ClearListViewItems(GetListViewItems(GetListView1(Me)))
            If _isLoaded Then
                For i As Long = 0 To GetArrayUpperBound(_pageData, 1)
                    item = New ListViewItem(DirectCast(DirectCast(_pageData, Object())(CInt(i)), String))
                    AddListViewItem(GetListViewItems(GetListView1(Me)), item)
                Next
            End If
        End Sub

        Private Sub HandleMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            If GetSelectedItemCount(GetListViewSelectedItems(GetListView1(Me))) <> 0 Then
                ' Takes the first sub-item's text of the first selected row. Nothing happens with
                ' no selection.
                CurrentItem = GetSubItemText(GetSubItemAt(GetListViewItemSubItems(GetSelectedItemAt(GetListViewSelectedItems(GetListView1(Me)), 0)), 0))
                SetWorkerReportsProgress(GetGeneratedName(Me), True)
                SetWorkerSupportsCancellation(GetGeneratedName(Me), True)
                If Not GetWorkerIsBusy(GetGeneratedName(Me)) Then
                    ' The progress indicator is reset and shown only when the worker really
                    ' starts. The matching completed handler hides it again.
                    SetTaskValue(GetMyProgress1(Me), 0L)
                    SetTaskDescription(GetMyProgress1(Me), GetResourceObject(47868))
                    ResetTaskOption(GetMyProgress1(Me))
                    SetVisible(GetMyProgress1(Me), True)
                    StartBackgroundWork(GetGeneratedName(Me))
                End If
            End If
        End Sub

        Private Sub RunBackgroundLoad(ByVal sender As Object, ByVal e As DoWorkEventArgs)
            ' Only runs when CurrentItem trims to a non-empty string. DoWork runs off the UI
            ' thread, so the table update goes through InvokeOnControl on the form.
            If CompareStrings(TrimString(CurrentItem), "", False) <> 0 Then
                InvokeOnControl(Me, New EventHandler(AddressOf OnTableChanged), New Object() {LocalizeText(CurrentItem)})
            End If
        End Sub

        Private Sub HandleWorkCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
            SetVisible(GetMyProgress1(Me), False)
        End Sub

        Private Sub HandleButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
            ' An empty TextBox1 starts no search.
            If CompareStrings(GetTextBoxText(GetTextBox1(Me)), "", False) <> 0 Then
                SetWorkerReportsProgress(GetGeneratedCaption(Me), True)
                SetWorkerSupportsCancellation(GetGeneratedCaption(Me), True)
                If Not GetWorkerIsBusy(GetGeneratedCaption(Me)) Then
                    SetTaskValue(GetMyProgress1(Me), 0L)
                    SetTaskDescription(GetMyProgress1(Me), GetResourceObject(47868))
                    ResetTaskOption(GetMyProgress1(Me))
                    SetVisible(GetMyProgress1(Me), True)
                    StartBackgroundWork(GetGeneratedCaption(Me))
                End If
            End If
        End Sub

        Private Sub RunSearchWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
            ' The result is handed to OnTableRowChanged through InvokeOnControl so the form's
            ' controls are only touched on their own thread.
            InvokeOnControl(Me, New EventHandler(AddressOf OnTableRowChanged), New Object() {LocalizeLabel(GetTextBoxText(GetTextBox1(Me)))})
        End Sub

        Private Sub HandleSearchCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
            SetVisible(GetMyProgress1(Me), False)
        End Sub

        ''' <summary>
        ''' Keep the property mapping here in step with RestoreState. _currentOffset is saved with
        ''' the text fields so a restore also brings back the offset.
        ''' </summary>
        Private Function CaptureState() As cd.ExportItem
            Dim item As New cd.ExportItem()
            item.Code = GetTextBoxText(GetTextBox1(Me))
            item.Name = GetComboBoxText(GetComboBox1(Me))
            item.Sender = GetComboBoxText(GetComboBox2(Me))
            item.Receiver = GetComboBoxText(GetComboBox3(Me))
            item.Spec = GetComboBoxText(GetComboBox7(Me))
            item.Address = GetComboBoxText(GetComboBox4(Me))
            item.Remark = GetComboBoxText(GetComboBox5(Me))
            item.Weight = GetComboBoxText(GetComboBox6(Me))
            item.Price = GetComboBoxText(GetComboBox8(Me))
            item.Id = _currentOffset
            Return item
        End Function

        ''' <summary>
        ''' Each combo box must map to the same field as in CaptureState, or a saved state
        ''' comes back in the wrong boxes. The mapping is not in numeric order: ComboBox2 holds
        ''' Sender, ComboBox3 holds Receiver and ComboBox7 holds Spec.
        ''' </summary>
        Private Sub RestoreState(ByVal item As cd.ExportItem)
            SetTextBoxText(GetTextBox1(Me), item.Code)
            SetComboBoxText(GetComboBox1(Me), item.Name)
            SetComboBoxText(GetComboBox2(Me), item.Sender)
            SetComboBoxText(GetComboBox3(Me), item.Receiver)
            SetComboBoxText(GetComboBox7(Me), item.Spec)
            SetComboBoxText(GetComboBox4(Me), item.Address)
            SetComboBoxText(GetComboBox5(Me), item.Remark)
            SetComboBoxText(GetComboBox6(Me), item.Weight)
            SetComboBoxText(GetComboBox8(Me), item.Price)
            _currentOffset = item.Id
        End Sub

    End Class
End Namespace
