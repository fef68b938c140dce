' Lists scheme codes in a ListView, shows the rows of a chosen or searched scheme in a
' DataGridView, and copies one row's fields between the form's text and combo boxes and an
' ExportItem. Loading and searching run on BackgroundWorkers: the DoWork handlers query
' DatabaseHelper and either store codes in _isLoaded and _pageData or pass a DataTable to the UI
' thread through Control.Invoke. The completion handlers then fill the list or hide the
' MyProgress1 indicator. Every start is guarded by IsBusy, and event hub handlers are added on
' load and removed on close. Shared one-line helpers at the end wrap most of the control, worker
' and database access.
Imports System.ComponentModel

Namespace App.Forms5
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' Resets _firstViewCreated on the first open form of type 快递出账易综合版, found through
        ''' GetResourceItemValue, then removes both hub handlers. A new delegate to the same method
        ''' on Me compares equal to the one added in HandleFormLoad, so each removal can match its
        ''' registration.
        ''' </summary>
        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
            CType(GetResourceItemValue(GetResourceStore()), App.Ui.快递出账易综合版)._sourceItem._firstViewCreated = False
            UnregisterListener(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf HandlePageIndexChanged))
            UnregisterObserver(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf HandleStatusChanged))
        End Sub

        ''' <summary>
        ''' Adds the progress handler and the status handler to the hub, then loads the defaults for
        ''' ComboBox7 and ComboBox5 from resource strings. It binds the progress indicator to this
        ''' form and finally starts BackgroundWorker1, so the first fill runs only after the
        ''' controls are set.
        ''' </summary>
        Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As EventArgs)
            RegisterListener(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf HandlePageIndexChanged))
            ApplyPendingUpdates(Me)
            RegisterObserver(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf HandleStatusChanged))
            ApplySecondaryUpdates(Me)
            SetComboBoxText(GetComboBox7(Me), GetResourceObject(16332))
            SetComboBoxText(GetComboBox5(Me), GetResourceObject(12904))
            ' InitProgress receives the form that hosts Panel5, found through FindForm, so the
            ' indicator is attached before any worker can show it.
            SetTaskOption(GetMyProgress1(Me), GetPanel5(Me))
            SetWorkerReportsProgress(GetHiddenValue(Me), True)
            SetWorkerSupportsCancellation(GetHiddenValue(Me), True)
            ' RunWorkerAsync throws InvalidOperationException on a busy worker, so every start in
            ' this file is guarded by IsBusy.
            If Not GetWorkerIsBusy(GetHiddenValue(Me)) Then
                StartBackgroundWork(GetHiddenValue(Me))
            End If
        End Sub

        ''' <summary>
        ''' The page index argument is not used; each call from the hub only repeats the update step
        ''' that HandleFormLoad runs after registering this handler.
        ''' </summary>
        Private Sub HandlePageIndexChanged(ByVal index As Integer)
            ApplyPendingUpdates(Me)
        End Sub

        Private Sub OnIdle()
        End Sub

        Private Sub OnIdleCleanup()
        End Sub

        ''' <summary>
        ''' The status text is ignored; the call only repeats the secondary update step from
        ''' HandleFormLoad.
        ''' </summary>
        Private Sub HandleStatusChanged(ByVal status As String)
            ApplySecondaryUpdates(Me)
        End Sub

        ''' <summary>
        ''' Runs on the UI thread, reached through Invoke from OnTableChanged or OnTableRowChanged.
        ''' Label4 shows the grid's Rows.Count rather than the table's row count. That count
        ''' includes the new-row placeholder when the grid allows adding rows.
        ''' </summary>
        Private Sub LoadTableData(ByVal data As DataTable, ByVal e As EventArgs)
            SetGridDataSource(GetDataGridView1(Me), data)
            SetLabelText(GetLabel4(Me), ConvertIntToString(GetGridRowCount(GetDataGridView1(Me))))
        End Sub

        ''' <summary>
        ''' A completion handler that ignores e and reads the _isLoaded and _pageData fields written
        ''' by a DoWork handler. After refilling the list it starts BackgroundWorker2, the same
        ''' worker that HandleMouseDown starts. Unlike HandleMouseDown, it does not reset or show
        ''' the progress indicator first.
        ''' </summary>
        Private Sub FillListView(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
            Dim item As ListViewItem

            ClearListViewItems(GetListViewItems(GetListView1(Me)))
            ' When the read failed, the list stays cleared and _pageData is never touched.
            If _isLoaded Then
                ' UBound is taken on dimension 1; an empty array gives -1, so the loop adds
                ' nothing. A String array passes the Object() cast through array covariance, and
                ' each code becomes one item whose Text is that code.
                For i As Long = 0 To GetArrayUpperBound(_pageData, 1)
                    item = New ListViewItem(DirectCast(DirectCast(_pageData, Object())(CInt(i)), String))
                    AddListViewItem(GetListViewItems(GetListView1(Me)), item)
                Next
            End If

            SetWorkerReportsProgress(GetGeneratedName(Me), True)
            SetWorkerSupportsCancellation(GetGeneratedName(Me), True)
            If Not GetWorkerIsBusy(GetGeneratedName(Me)) Then
                StartBackgroundWork(GetGeneratedName(Me))
            End If
        End Sub

        ''' <summary>
        ''' Only Enter is acted on and marked handled, so every other key reaches the text box
        ''' normally.
        ''' </summary>
        Private Sub HandleKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If GetKeyPressChar(e) = ControlChars.Cr Then
                ' The comparison is binary, and Nothing counts as equal to "". An empty TextBox2
                ' repeats the load path: the indicator is re-bound and BackgroundWorker1 starts.
                ' Any other text starts BackgroundWorker3 instead.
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
                ' Marking the Enter key as handled stops the text box from processing the
                ' character itself.
                SetKeyPressHandled(e, True)
            End If
        End Sub

        ''' <summary>
        ''' Same refill as FillListView, but it does not go on to start BackgroundWorker2.
        ''' </summary>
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

        ''' <summary>
        ''' Acts only when at least one item is selected. Sub item 0 is the item's own text, which
        ''' is the code FillListView added. That text is copied to CurrentItem before the busy
        ''' check, while the progress indicator is reset and shown only when the worker actually
        ''' starts.
        ''' </summary>
        Private Sub HandleMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            If GetSelectedItemCount(GetListViewSelectedItems(GetListView1(Me))) <> 0 Then
                CurrentItem = GetSubItemText(GetSubItemAt(GetListViewItemSubItems(GetSelectedItemAt(GetListViewSelectedItems(GetListView1(Me)), 0)), 0))
                SetWorkerReportsProgress(GetGeneratedName(Me), True)
                SetWorkerSupportsCancellation(GetGeneratedName(Me), True)
                If Not GetWorkerIsBusy(GetGeneratedName(Me)) Then
                    SetTaskValue(GetMyProgress1(Me), 0L)
                    SetTaskDescription(GetMyProgress1(Me), GetResourceObject(47868))
                    ResetTaskOption(GetMyProgress1(Me))
                    SetVisible(GetMyProgress1(Me), True)
                    StartBackgroundWork(GetGeneratedName(Me))
                End If
            End If
        End Sub

        ''' <summary>
        ''' Runs on the worker thread. The trim makes a blank or whitespace-only CurrentItem skip
        ''' loading, but the untrimmed value is passed on. LocalizeText runs while the argument
        ''' array is built, so the query happens on the worker thread. Invoke then blocks until
        ''' LoadTableData has bound the grid on the UI thread.
        ''' </summary>
        Private Sub RunBackgroundLoad(ByVal sender As Object, ByVal e As DoWorkEventArgs)
            If CompareStrings(TrimString(CurrentItem), "", False) <> 0 Then
                InvokeOnControl(Me, New EventHandler(AddressOf OnTableChanged), New Object() {LocalizeText(CurrentItem)})
            End If
        End Sub

        ''' <summary>
        ''' Hides the indicator that HandleMouseDown showed before starting the worker.
        ''' </summary>
        Private Sub HandleWorkCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
            SetVisible(GetMyProgress1(Me), False)
        End Sub

        ''' <summary>
        ''' Searches only when TextBox1 has text, using BackgroundWorker4 and the same progress
        ''' reset as HandleMouseDown.
        ''' </summary>
        Private Sub HandleButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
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

        ''' <summary>
        ''' No blank check is needed here because HandleButtonClick already refused empty text. The
        ''' search text is passed through LocalizeLabel, which wraps it in percent signs.
        ''' </summary>
        Private Sub RunSearchWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
            InvokeOnControl(Me, New EventHandler(AddressOf OnTableRowChanged), New Object() {LocalizeLabel(GetTextBoxText(GetTextBox1(Me)))})
        End Sub

        Private Sub HandleSearchCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
            SetVisible(GetMyProgress1(Me), False)
        End Sub

        ''' <summary>
        ''' Id is taken from _currentOffset, not from any control, so it carries the row identity
        ''' that the last RestoreState stored.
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
            ' Storing Id back into _currentOffset lets a later CaptureState return the same Id for
            ' the edited fields.
            _currentOffset = item.Id
        End Sub

        ''' <summary>
        ''' codes starts as Nothing and is stored in _pageData whatever the result. The returned
        ''' flag goes to _isLoaded, and the completion handlers read _pageData only when that flag
        ''' is True. The empty second argument is what separates this full load from
        ''' SearchSchemeList.
        ''' </summary>
        Private Sub LoadSchemeList(ByVal sender As Object, ByVal e As DoWorkEventArgs)
            Dim codes() As String = Nothing
            _isLoaded = Global.App.Database.DatabaseHelper.ReadSchemeCodes(codes, "")
            _pageData = codes
        End Sub

        ''' <summary>
        ''' Same as LoadSchemeList but filtered by the TextBox2 text, which is read here on the
        ''' worker thread.
        ''' </summary>
        Private Sub SearchSchemeList(ByVal sender As Object, ByVal e As DoWorkEventArgs)
            Dim codes() As String = Nothing
            _isLoaded = Global.App.Database.DatabaseHelper.ReadSchemeCodes(codes, GetTextBoxText(GetTextBox2(Me)))
            _pageData = codes
        End Sub

        ''' <summary>
        ''' The DataTable arrives as sender because InvokeOnControl passes args(0) in the sender
        ''' position, with EventArgs.Empty as e.
        ''' </summary>
        Private Sub OnTableChanged(ByVal sender As Object, ByVal e As EventArgs)
            LoadTableData(CType(sender, DataTable), e)
        End Sub

        Private Sub OnTableRowChanged(ByVal sender As Object, ByVal e As EventArgs)
            LoadTableData(CType(sender, DataTable), e)
        End Sub

        ''' <summary>
        ''' Returns the application's open-form collection, typed as Object for
        ''' GetResourceItemValue.
        ''' </summary>
        Friend Shared Function GetResourceStore() As Object
            Return Application.OpenForms
        End Function
        ''' <summary>
        ''' Gives the first open form of that type, or Nothing when none is open.
        ''' </summary>
        Friend Shared Function GetResourceItemValue(ByVal forms As Object) As Object
            Return CType(forms, FormCollection).OfType(Of App.Ui.快递出账易综合版)().FirstOrDefault()
        End Function
        Friend Shared Sub RegisterListener(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.ProgressHandler)
            hub.AddProgressHandler(handler)
        End Sub
        Friend Shared Sub UnregisterListener(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.ProgressHandler)
            hub.RemoveProgressHandler(handler)
        End Sub
        Friend Shared Sub RegisterObserver(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.StringEventHandler)
            hub.AddStatusHandler(handler)
        End Sub
        Friend Shared Sub UnregisterObserver(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.StringEventHandler)
            hub.RemoveStatusHandler(handler)
        End Sub
        Friend Shared Sub ApplyPendingUpdates(ByVal form As MainForm) : End Sub
        Friend Shared Sub ApplySecondaryUpdates(ByVal form As MainForm) : End Sub
        ''' <summary>
        ''' Looks up a string by numeric id; the load and progress code pass the results straight to
        ''' Text properties.
        ''' </summary>
        Friend Shared Function GetResourceObject(ByVal id As Integer) As Object
            Return Localization3.ResourceLookup.GetString(id)
        End Function
        Friend Shared Function GetComboBox1(ByVal form As MainForm) As ComboBox
            Return form.ComboBox1
        End Function
        Friend Shared Function GetComboBox2(ByVal form As MainForm) As ComboBox
            Return form.ComboBox2
        End Function
        Friend Shared Function GetComboBox3(ByVal form As MainForm) As ComboBox
            Return form.ComboBox3
        End Function
        Friend Shared Function GetComboBox4(ByVal form As MainForm) As ComboBox
            Return form.ComboBox4
        End Function
        Friend Shared Function GetComboBox5(ByVal form As MainForm) As ComboBox
            Return form.ComboBox5
        End Function
        Friend Shared Function GetComboBox6(ByVal form As MainForm) As ComboBox
            Return form.ComboBox6
        End Function
        Friend Shared Function GetComboBox7(ByVal form As MainForm) As ComboBox
            Return form.ComboBox7
        End Function
        Friend Shared Function GetComboBox8(ByVal form As MainForm) As ComboBox
            Return form.ComboBox8
        End Function
        Friend Shared Function GetTextBox1(ByVal form As MainForm) As TextBox
            Return form.TextBox1
        End Function
        Friend Shared Function GetTextBox2(ByVal form As MainForm) As TextBox
            Return form.TextBox2
        End Function
        Friend Shared Function GetLabel4(ByVal form As MainForm) As Label
            Return form.Label4
        End Function
        Friend Shared Function GetPanel5(ByVal form As MainForm) As Panel
            Return form.Panel5
        End Function
        Friend Shared Function GetListView1(ByVal form As MainForm) As ListView
            Return form.ListView1
        End Function
        Friend Shared Function GetDataGridView1(ByVal form As MainForm) As DataGridView
            Return form.DataGridView1
        End Function
        Friend Shared Function GetMyProgress1(ByVal form As MainForm) As Utilities2.ProgressIndicator
            Return form.MyProgress1
        End Function
        ''' <summary>
        ''' The helper names do not follow the worker numbers: GetHiddenValue returns
        ''' BackgroundWorker1, GetGeneratedName returns BackgroundWorker2, GetGeneratedKey returns
        ''' BackgroundWorker3 and GetGeneratedCaption returns BackgroundWorker4.
        ''' </summary>
        Friend Shared Function GetHiddenValue(ByVal form As MainForm) As BackgroundWorker
            Return form.BackgroundWorker1
        End Function
        Friend Shared Function GetGeneratedName(ByVal form As MainForm) As BackgroundWorker
            Return form.BackgroundWorker2
        End Function
        Friend Shared Function GetGeneratedKey(ByVal form As MainForm) As BackgroundWorker
            Return form.BackgroundWorker3
        End Function
        Friend Shared Function GetGeneratedCaption(ByVal form As MainForm) As BackgroundWorker
            Return form.BackgroundWorker4
        End Function
        Friend Shared Sub SetComboBoxText(ByVal box As ComboBox, ByVal text As Object)
            box.Text = CStr(text)
        End Sub
        Friend Shared Function GetComboBoxText(ByVal box As ComboBox) As String
            Return box.Text
        End Function
        Friend Shared Function GetTextBoxText(ByVal box As TextBox) As String
            Return box.Text
        End Function
        Friend Shared Sub SetTextBoxText(ByVal box As TextBox, ByVal text As String)
            box.Text = text
        End Sub
        Friend Shared Sub SetLabelText(ByVal label As Label, ByVal text As String)
            label.Text = text
        End Sub
        ''' <summary>
        ''' FindForm walks up from the host control to its form, and that form is what InitProgress
        ''' receives.
        ''' </summary>
        Friend Shared Sub SetTaskOption(ByVal progress As Utilities2.ProgressIndicator, ByVal host As Control)
            progress.InitProgress(host.FindForm())
        End Sub
        Friend Shared Sub SetTaskValue(ByVal progress As Utilities2.ProgressIndicator, ByVal value As Long)
            progress.Value = value
        End Sub
        Friend Shared Sub SetTaskDescription(ByVal progress As Utilities2.ProgressIndicator, ByVal text As Object)
            progress.ProgressText = CStr(text)
        End Sub
        ''' <summary>
        ''' Repaints the indicator so the zero value and new description set just before it appear
        ''' before the worker starts.
        ''' </summary>
        Friend Shared Sub ResetTaskOption(ByVal progress As Utilities2.ProgressIndicator)
            progress.Refresh()
        End Sub
        Friend Shared Sub SetVisible(ByVal control As Control, ByVal visible As Boolean)
            control.Visible = visible
        End Sub
        Friend Shared Sub SetWorkerReportsProgress(ByVal worker As BackgroundWorker, ByVal value As Boolean)
            worker.WorkerReportsProgress = value
        End Sub
        Friend Shared Sub SetWorkerSupportsCancellation(ByVal worker As BackgroundWorker, ByVal value As Boolean)
            worker.WorkerSupportsCancellation = value
        End Sub
        ''' <summary>
        ''' True while a DoWork handler is still running or its completion has not yet been raised.
        ''' </summary>
        Friend Shared Function GetWorkerIsBusy(ByVal worker As BackgroundWorker) As Boolean
            Return worker.IsBusy
        End Function
        Friend Shared Sub StartBackgroundWork(ByVal worker As BackgroundWorker)
            worker.RunWorkerAsync()
        End Sub
        Friend Shared Sub SetGridDataSource(ByVal grid As DataGridView, ByVal data As Object)
            grid.DataSource = data
        End Sub
        Friend Shared Function GetGridRowCount(ByVal grid As DataGridView) As Integer
            Return grid.Rows.Count
        End Function
        Friend Shared Function ConvertIntToString(ByVal value As Integer) As String
            Return CStr(value)
        End Function
        Friend Shared Function GetListViewItems(ByVal list As ListView) As ListView.ListViewItemCollection
            Return list.Items
        End Function
        Friend Shared Sub ClearListViewItems(ByVal items As ListView.ListViewItemCollection)
            items.Clear()
        End Sub
        Friend Shared Sub AddListViewItem(ByVal items As ListView.ListViewItemCollection, ByVal item As ListViewItem)
            items.Add(item)
        End Sub
        ''' <summary>
        ''' Rank is 1-based as in UBound, and an empty array returns -1.
        ''' </summary>
        Friend Shared Function GetArrayUpperBound(ByVal values As Object, ByVal rank As Integer) As Integer
            Return UBound(CType(values, Array), rank)
        End Function
        Friend Shared Function GetListViewSelectedItems(ByVal list As ListView) As ListView.SelectedListViewItemCollection
            Return list.SelectedItems
        End Function
        Friend Shared Function GetSelectedItemCount(ByVal items As ListView.SelectedListViewItemCollection) As Integer
            Return items.Count
        End Function
        Friend Shared Function GetSelectedItemAt(ByVal items As ListView.SelectedListViewItemCollection, ByVal index As Integer) As ListViewItem
            Return items(index)
        End Function
        Friend Shared Function GetListViewItemSubItems(ByVal item As ListViewItem) As ListViewItem.ListViewSubItemCollection
            Return item.SubItems
        End Function
        Friend Shared Function GetSubItemAt(ByVal subItems As ListViewItem.ListViewSubItemCollection, ByVal index As Integer) As ListViewItem.ListViewSubItem
            Return subItems(index)
        End Function
        Friend Shared Function GetSubItemText(ByVal subItem As ListViewItem.ListViewSubItem) As String
            Return subItem.Text
        End Function
        Friend Shared Function GetKeyPressChar(ByVal e As KeyPressEventArgs) As Char
            Return e.KeyChar
        End Function
        Friend Shared Sub SetKeyPressHandled(ByVal e As KeyPressEventArgs, ByVal value As Boolean)
            e.Handled = value
        End Sub
        ''' <summary>
        ''' Returns 0 on equality. With textCompare False the comparison is binary and
        ''' case-sensitive, and Nothing is treated as an empty string.
        ''' </summary>
        Friend Shared Function CompareStrings(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Integer
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(left), CStr(right), textCompare)
        End Function
        ''' <summary>
        ''' Trim removes leading and trailing spaces, so a code made only of spaces becomes empty.
        ''' </summary>
        Friend Shared Function TrimString(ByVal value As Object) As String
            Return Trim(CStr(value))
        End Function
        ''' <summary>
        ''' Invoke is synchronous: the calling thread waits for the handler on the UI thread to
        ''' finish. Only the first array element is passed, and it is passed as sender.
        ''' </summary>
        Friend Shared Sub InvokeOnControl(ByVal control As Control, ByVal method As EventHandler, ByVal args As Object())
            control.Invoke(method, args(0), EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' Passes the code unchanged, whereas LocalizeLabel wraps its text.
        ''' </summary>
        Friend Shared Function LocalizeText(ByVal code As Object) As DataTable
            Return Global.App.Database.DatabaseHelper.LoadSchemeTable(CStr(code))
        End Function
        ''' <summary>
        ''' The text is wrapped in percent signs, so "A1" is passed to LoadSchemeTable as "%A1%".
        ''' </summary>
        Friend Shared Function LocalizeLabel(ByVal text As String) As DataTable
            Return Global.App.Database.DatabaseHelper.LoadSchemeTable("%" & text & "%")
        End Function
        ''' <summary>
        ''' Shared entry point into the instance CaptureState of the given form.
        ''' </summary>
        Friend Shared Function LoadViewSettings(ByVal form As MainForm) As cd.ExportItem
            Return form.CaptureState()
        End Function
        ''' <summary>
        ''' Shared entry point into RestoreState, which also replaces the form's _currentOffset with
        ''' the item's Id.
        ''' </summary>
        Friend Shared Sub ApplyRecordUpdate(ByVal form As MainForm, ByVal item As cd.ExportItem)
            form.RestoreState(item)
        End Sub
        ''' <summary>
        ''' Forwards the id check to SchemeRowExistsById.
        ''' </summary>
        Friend Shared Function EvaluateLong(ByVal id As Long) As Boolean
            Return Global.App.Database.DatabaseHelper.SchemeRowExistsById(id)
        End Function
        Friend Shared Function EvaluateObject(ByVal item As cd.ExportItem) As Boolean
            Return Global.App.Database.DatabaseHelper.UpdateSchemeRow(item)
        End Function
        ''' <summary>
        ''' Checks for a row by the code, name and spec triple.
        ''' </summary>
        Friend Shared Function EvaluateThreeWay(ByVal code As String, ByVal name As String, ByVal spec As String) As Boolean
            Return Global.App.Database.DatabaseHelper.SchemeRowExists(code, name, spec)
        End Function
        Friend Shared Function EvaluateObjectFlag(ByVal item As cd.ExportItem) As Boolean
            Return Global.App.Database.DatabaseHelper.InsertSchemeRow(item)
        End Function
        ''' <summary>
        ''' Deletes by the same triple that EvaluateThreeWay checks, whereas EvaluateFlagValue
        ''' passes only the code.
        ''' </summary>
        Friend Shared Function EvaluateTriple(ByVal code As String, ByVal name As String, ByVal spec As String) As Boolean
            Return Global.App.Database.DatabaseHelper.DeleteSchemeRow(code, name, spec)
        End Function
        Friend Shared Function EvaluateFlagValue(ByVal code As String) As Boolean
            Return Global.App.Database.DatabaseHelper.DeleteScheme(code)
        End Function
        ''' <summary>
        ''' Forwards the item to UpdateSchemeRowByKeys, while EvaluateObject uses UpdateSchemeRow.
        ''' </summary>
        Friend Shared Function EvaluateTextValue(ByVal item As cd.ExportItem) As Boolean
            Return Global.App.Database.DatabaseHelper.UpdateSchemeRowByKeys(item)
        End Function
        Friend Shared Sub FocusControl(ByVal control As Control)
            control.Focus()
        End Sub

    End Class
End Namespace
