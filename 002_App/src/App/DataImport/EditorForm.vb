Imports System.ComponentModel
Imports App.Dialogs
Imports App.Dialogs3
Imports App.Timing
Imports UI
Imports dk
Imports z

Namespace App.DataImport
    Partial Friend Class EditorForm
        Inherits Form

        Private Sub HandleAddItem(sender As Object, e As EventArgs)

            Dim hasChecked As Boolean = False

            Try

                ' Stops at the first ticked entry; it only decides whether anything is ticked, so
                ' the message and both dialogs below are skipped when nothing is.
                For checkIndex As Integer = 0 To GetListItemCount(GetListItems(GetFileListView(Me))) - 1

                    If IsItemChecked(GetListItemAt(GetListItems(GetFileListView(Me)), checkIndex)) Then
                        hasChecked = True
                        Exit For
                    End If

                Next

                If Not hasChecked Then
                    Dim noSelectionMessage As New DraggableForm(CStr(LoadResourceById(35248)), CStr(LoadResourceById(3332)))
                    ShowModalForm(noSelectionMessage)
                    Exit Sub
                End If

                Dim confirmForm As New PromptForm(CStr(LoadResourceById(35156)), CStr(LoadResourceById(16034)))

                If ShowModalForm(confirmForm) <> DialogResult.OK Then
                    Exit Sub
                End If

                Dim ownerForm As New PeriodForm()

                If ShowModalForm(ownerForm) <> DialogResult.OK Then
                    Exit Sub
                End If

                Dim notes As String = ""
                ' Read once before the loop, so every entry saved in this run carries the same
                ' user name.
                notes = CStr(Application2.AppState.UserName)

                SetTaskProgressValue(GetTaskProgress(Me), 0)
                SetTaskProgressStatus(GetTaskProgress(Me), LoadResourceById(35194))
                StopTask(GetTaskProgress(Me))
                SetControlVisible(GetTaskProgress(Me), True)

                ' A For loop fixes its end value when the loop starts; entries added or removed
                ' during ProcessPendingEvents do not change how many indexes are visited.
                For index As Integer = 0 To GetListItemCount(GetListItems(GetFileListView(Me))) - 1

                    ProcessPendingEvents()

                    If IsItemChecked(GetListItemAt(GetListItems(GetFileListView(Me)), index)) Then

                        Dim key As String = ""
                        Dim chartRecord As New ChartDataRecord()
                        ' Formatting and re-parsing with the same format keeps only the precision
                        ' that format holds; UpdatedAt and LastSeenAt below go through the same
                        ' format, so all three dates match.
                        Dim createdAt As DateTime = ParseDate(FormatValue(GetCurrentTime(), LoadResourceById(16046)))
                        Dim summary As String = ""
                        ' Rebuilt for every ticked entry, not once per run, so each record gets
                        ' the summary as it stands at that moment.
                        summary = CStr(GenerateRandomCode())

                        ' Column 1 holds the key, because the completion handler gives each row
                        ' blank main text and adds the key as the first sub-item; the two layouts
                        ' must change together.
                        key = CStr(GetSubItemText(GetSubItemAt(GetSubItems(GetListItemAt(GetListItems(GetFileListView(Me)), index)), 1)))

                        chartRecord = Database2.DataAccess16.LoadRecord(key, _keyColumn, _cachedResults)

                        Dim dataRecord As New DataRecord()
                        dataRecord = DataLayer.DataAccess16.MapRecord(key)

                        Dim record As New TimestampRecord()
                        record.Label = key
                        record.Weight = chartRecord.PreviousValue
                        record.Notes = notes
                        record.CreatedAt = createdAt
                        record.Summary = summary
                        record.Owner = dataRecord.uta
                        record.UpdatedAt = ParseDate(FormatValue(GetPickerDate(_keyColumn), LoadResourceById(16046)))
                        record.LastSeenAt = ParseDate(FormatValue(GetPickerDate(_cachedResults), LoadResourceById(16046)))

                        ' An entry that fails SaveDetailRecord is skipped without a message, and the
                        ' loop moves on to the next.
                        If Database2.DataAccess16.SaveDetailRecord(record) Then
                            Database2.DataAccess16.SaveParameterizedRecord(key, summary, createdAt, _keyColumn, _cachedResults)
                        End If

                    End If

                Next

                SetControlVisible(GetTaskProgress(Me), False)

                SetWorkerReportsProgress(GetDesignerText(Me), True)
                SetWorkerSupportsCancel(GetDesignerText(Me), True)

                ' If the worker is still busy, no new rebuild starts, but the done message below
                ' is still shown.
                If Not IsWorkerBusy(GetDesignerText(Me)) Then

                    SetTaskProgressValue(GetTaskProgress(Me), 0)
                    SetTaskProgressStatus(GetTaskProgress(Me), LoadResourceById(26188))
                    StopTask(GetTaskProgress(Me))
                    SetControlVisible(GetTaskProgress(Me), True)

                    ' Reset to a one-element array before the worker starts, so the completion
                    ' handler still sees a single-dimension array whose upper bound is at least 0.
                    _importedRows = New String(0) {}

                    StartWorkerAsync(GetDesignerText(Me))

                End If

                Dim doneMessage As New DraggableForm(CStr(LoadResourceById(35228)), CStr(LoadResourceById(3332)))
                ShowModalForm(doneMessage)

            Catch ex As Exception

                SetControlVisible(GetTaskProgress(Me), False)

                Dim errorMessage As New DraggableForm(ex.Message, CStr(LoadResourceById(3332)))
                ShowModalForm(errorMessage)

            End Try

        End Sub

        ''' <summary>
        ''' The parts are joined without zero padding, so the length varies: month 3 gives "3" and
        ''' month 12 gives "12".
        ''' </summary>
        Private Function GenerateRandomCode() As String

            ' A new Random seeded from the clock on every call; two calls close together can
            ' return the same random part.
            Dim i As New Random

            Dim str(7) As String

            ' The clock is read once per part, so the parts can come from different instants, for
            ' example when the second changes between two reads.
            str(0) = GetCurrentTime().Year.ToString

            str(1) = GetCurrentTime().Month.ToString

            str(2) = GetCurrentTime().Day.ToString

            str(3) = GetCurrentTime().Hour.ToString

            str(4) = GetCurrentTime().Minute.ToString

            str(5) = GetCurrentTime().Second.ToString

            str(6) = GetCurrentTime().Millisecond.ToString

            str(7) = NextRandom(i, 10000000, 99999999).ToString

            Return CStr(ConcatStrings(str))

        End Function

        Private Sub HandleCommand1Click(sender As Object, e As EventArgs)

            SendKeystrokes(LoadResourceById(23744))

        End Sub

        Private Sub HandleCommand2Click(sender As Object, e As EventArgs)

            SendKeystrokes(LoadResourceById(23752))

        End Sub

        Private Sub HandleCommand3Click(sender As Object, e As EventArgs)

            SendKeystrokes(LoadResourceById(23760))

        End Sub

        Private Sub HandleCommand4Click(sender As Object, e As EventArgs)

            SendKeystrokes(LoadResourceById(23768))

        End Sub

        Private Sub HandleCommand5Click(sender As Object, e As EventArgs)

            SendKeystrokes(LoadResourceById(23776))

        End Sub

        Private Sub HandleKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

            If GetKeyChar(e) = ControlChars.Cr Then

                ' Marks Enter as handled so the text box does not act on it; other keys pass
                ' through unchanged.
                SetKeyHandled(e, True)

                ' A search starts only for text that is not blank after trimming.
                If CompareTextValues(TrimText(GetTextBoxText(GetSearchTextBox(Me))), "", False) <> 0 Then

                    SetWorkerReportsProgress(GetDesignerCaption(Me), True)
                    SetWorkerSupportsCancel(GetDesignerCaption(Me), True)

                    If Not IsWorkerBusy(GetDesignerCaption(Me)) Then

                        ' Stays disabled until HandleWorkerCompleted runs, which stops a second
                        ' search from starting mid-run.
                        SetControlEnabled(GetSearchTextBox(Me), False)
                        SetTaskProgressValue(GetTaskProgress(Me), 0)
                        SetTaskProgressStatus(GetTaskProgress(Me), LoadResourceById(26188))
                        StopTask(GetTaskProgress(Me))
                        SetControlVisible(GetTaskProgress(Me), True)

                        StartWorkerAsync(GetDesignerCaption(Me))

                    End If

                End If

            End If

        End Sub

        Private Sub HandleWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)

            Dim item As ListViewItem
            Dim chartRecord As ChartDataRecord

            ' Cleared first, so the list is left empty when _hasData is False.
            ClearListItems(GetListItems(GetFileListView(Me)))

            If _hasData Then

                For index As Long = 0 To GetArrayUpperBound(_importedRows, 1)

                    ProcessPendingEvents()

                    ' The main text stays blank; the sub-items after it are key, item count, total
                    ' weight and status.
                    item = New ListViewItem("")

                    AddSubItemText(GetSubItems(item), DirectCast(_importedRows, Object())(CInt(index)))

                    chartRecord = New ChartDataRecord()
                    chartRecord = Database2.DataAccess16.LoadRecord(DirectCast(_importedRows, Object())(CInt(index)), _keyColumn, _cachedResults)

                    AddSubItemText(GetSubItems(item), LongToText(chartRecord.CurrentValue))

                    AddSubItemText(GetSubItems(item), DoubleToText(chartRecord.PreviousValue))

                    ' The status column depends only on whether the key converts; the count and
                    ' weight do not affect it.
                    If Database2.DataAccess16.CheckExists(DirectCast(_importedRows, Object())(CInt(index))) Then
                        AddSubItemText(GetSubItems(item), LoadResourceById(13134))
                    Else
                        AddSubItemText(GetSubItems(item), LoadResourceById(12904))
                    End If

                    AddListItem(GetListItems(GetFileListView(Me)), item)

                Next

            End If

            ' Runs whether or not any rows were added, so the progress bar never stays visible
            ' after a rebuild.
            SetControlVisible(GetTaskProgress(Me), False)

            SetControlEnabled(GetSearchTextBox(Me), True)

        End Sub

        ''' <summary>
        ''' Column, row and row-delete changes all go through HandleDataLoaded, so any change to the
        ''' table takes the same path.
        ''' </summary>
        Private Sub HandleTableColumnChanged(sender As Object, e As EventArgs)
            HandleDataLoaded(Me, DirectCast(sender, DataTable), e)
        End Sub

        Private Sub HandleTableRowChanged(sender As Object, e As EventArgs)
            HandleDataLoaded(Me, DirectCast(sender, DataTable), e)
        End Sub

        Private Sub HandleTableRowDeleted(sender As Object, e As EventArgs)
            HandleDataLoaded(Me, DirectCast(sender, DataTable), e)
        End Sub

        Private Sub LoadKeys(sender As Object, e As DoWorkEventArgs)
            Dim rows() As String = Nothing
            _hasData = Database2.DataAccess16.ReadStringRows(rows, _keyColumn, _cachedResults)
            _importedRows = rows
        End Sub

        Private Sub SearchKeys(sender As Object, e As DoWorkEventArgs)
            Dim rows() As String = Nothing
            _hasData = Database2.DataAccess16.InsertParameterizedRow(GetTextBoxText(GetSearchTextBox(Me)), rows, _keyColumn, _cachedResults)
            _importedRows = rows
        End Sub

        Private Sub HandleQueryClick(sender As Object, e As EventArgs)
            If Not IsWorkerBusy(GetDesignerText(Me)) Then
                SetControlVisible(GetTaskProgress(Me), True)
                StartWorkerAsync(GetDesignerText(Me))
            End If
        End Sub

        Friend Shared Function LoadResourceById(n As Integer) As String
            Return Localization3.ResourceLookup.GetString(n)
        End Function
        Friend Shared Function GetFileListView(f As EditorForm) As ListView
            Return f.ListView1
        End Function
        Friend Shared Function GetTaskProgress(f As EditorForm) As Utilities2.ProgressIndicator
            Return f.TaskProgress
        End Function
        Friend Shared Function GetSearchTextBox(f As EditorForm) As TextBox
            Return f.TextBox2
        End Function
        Friend Shared Function GetDesignerText(f As EditorForm) As BackgroundWorker
            Return f.LoadWorker
        End Function
        Friend Shared Function GetDesignerCaption(f As EditorForm) As BackgroundWorker
            Return f.Worker2
        End Function
        Friend Shared Function GetListItems(v As ListView) As ListView.ListViewItemCollection
            Return v.Items
        End Function
        Friend Shared Function GetListItemCount(items As ListView.ListViewItemCollection) As Integer
            Return items.Count
        End Function
        Friend Shared Function GetListItemAt(items As ListView.ListViewItemCollection, index As Integer) As ListViewItem
            Return items(index)
        End Function
        Friend Shared Function IsItemChecked(item As ListViewItem) As Boolean
            Return item.Checked
        End Function
        Friend Shared Sub ClearListItems(items As ListView.ListViewItemCollection)
            items.Clear()
        End Sub
        Friend Shared Sub AddListItem(items As ListView.ListViewItemCollection, item As ListViewItem)
            items.Add(item)
        End Sub
        Friend Shared Function GetSubItems(item As ListViewItem) As ListViewItem.ListViewSubItemCollection
            Return item.SubItems
        End Function
        Friend Shared Function GetSubItemAt(items As ListViewItem.ListViewSubItemCollection, index As Integer) As ListViewItem.ListViewSubItem
            Return items(index)
        End Function
        Friend Shared Function GetSubItemText(item As ListViewItem.ListViewSubItem) As String
            Return item.Text
        End Function
        Friend Shared Sub AddSubItemText(items As ListViewItem.ListViewSubItemCollection, text As Object)
            items.Add(CStr(text))
        End Sub
        Friend Shared Function ShowModalForm(f As Form) As DialogResult
            Return f.ShowDialog()
        End Function
        Friend Shared Sub SetTaskProgressValue(p As Utilities2.ProgressIndicator, value As Long)
            p.Value = value
        End Sub
        Friend Shared Sub SetTaskProgressStatus(p As Utilities2.ProgressIndicator, text As String)
            p.Text = text
        End Sub
        Friend Shared Sub StopTask(p As Utilities2.ProgressIndicator)
            p.Refresh()
        End Sub
        Friend Shared Sub SetControlVisible(c As Control, visible As Boolean)
            c.Visible = visible
        End Sub
        Friend Shared Sub SetControlEnabled(c As Control, enabled As Boolean)
            c.Enabled = enabled
        End Sub
        Friend Shared Sub ProcessPendingEvents()
            Application.DoEvents()
        End Sub
        Friend Shared Function GetCurrentTime() As DateTime
            Return DateTime.Now
        End Function
        Friend Shared Function FormatValue(value As Object, format As String) As String
            Return Microsoft.VisualBasic.Format(value, format)
        End Function
        Friend Shared Function ParseDate(text As String) As DateTime
            Return CDate(text)
        End Function
        Friend Shared Function GetPickerDate(picker As Object) As DateTime
            Return DirectCast(picker, DateTimePicker).Value
        End Function
        Friend Shared Function NextRandom(r As Random, low As Integer, high As Integer) As Integer
            Return r.Next(low, high)
        End Function
        Friend Shared Function ConcatStrings(parts As String()) As String
            Return String.Concat(parts)
        End Function
        Friend Shared Sub SetWorkerReportsProgress(w As BackgroundWorker, value As Boolean)
            w.WorkerReportsProgress = value
        End Sub
        Friend Shared Sub SetWorkerSupportsCancel(w As BackgroundWorker, value As Boolean)
            w.WorkerSupportsCancellation = value
        End Sub
        Friend Shared Function IsWorkerBusy(w As BackgroundWorker) As Boolean
            Return w.IsBusy
        End Function
        Friend Shared Sub StartWorkerAsync(w As BackgroundWorker)
            w.RunWorkerAsync()
        End Sub
        Friend Shared Sub SendKeystrokes(keys As String)
            SendKeys.Send(keys)
        End Sub
        Friend Shared Function GetKeyChar(e As KeyPressEventArgs) As Char
            Return e.KeyChar
        End Function
        Friend Shared Sub SetKeyHandled(e As KeyPressEventArgs, value As Boolean)
            e.Handled = value
        End Sub
        Friend Shared Function GetTextBoxText(t As TextBox) As String
            Return t.Text
        End Function
        Friend Shared Function TrimText(text As String) As String
            Return Trim(text)
        End Function
        Friend Shared Function CompareTextValues(a As String, b As String, textCompare As Boolean) As Integer
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(a, b, textCompare)
        End Function
        Friend Shared Function GetArrayUpperBound(a As Object, rank As Integer) As Integer
            Return UBound(DirectCast(a, Array), rank)
        End Function
        Friend Shared Function LongToText(value As Long) As String
            Return CStr(value)
        End Function
        Friend Shared Function DoubleToText(value As Double) As String
            Return CStr(value)
        End Function
        Friend Shared Sub HandleDataLoaded(f As EditorForm, table As DataTable, e As EventArgs)
            f.RecordsGrid.DataSource = table
        End Sub

        Friend Shared Sub RunStartup()

            Startup2.Bootstrapper.Initialize()

        End Sub

        Friend Shared Function IsAlwaysTrue() As Boolean

            Return True

        End Function

        Friend Shared Function IsAlwaysFalse() As Boolean

            Return False

        End Function

        Friend Shared Sub AddFormClosingHandler(target As Object, handler As Object)
            ' DirectCast throws InvalidCastException when target is not a Form or handler is the
            ' wrong delegate type.
            AddHandler DirectCast(target, Form).FormClosing, DirectCast(handler, FormClosingEventHandler)
        End Sub

        Friend Shared Sub AddLoadHandler(target As Object, handler As Object)
            AddHandler DirectCast(target, Form).Load, DirectCast(handler, EventHandler)
        End Sub

        Friend Shared Sub RefreshInstance(target As Object)
            DirectCast(target, EditorForm).InitializeComponent()
        End Sub

        Friend Shared Function GetWeakReferenceCount(target As Object) As Integer
            Return DirectCast(target, List(Of WeakReference)).Count
        End Function

        Friend Shared Function GetWeakReferenceCapacity(target As Object) As Integer
            Return DirectCast(target, List(Of WeakReference)).Capacity
        End Function

        Friend Shared Function IsWeakReferenceAlive(target As Object) As Boolean
            Return DirectCast(target, WeakReference).IsAlive
        End Function

        Friend Shared Sub RemoveWeakReferenceRange(target As Object, index As Integer, count As Integer)
            ' List.RemoveRange throws ArgumentOutOfRangeException or ArgumentException when the
            ' index and count do not describe a range inside the list.
            DirectCast(target, List(Of WeakReference)).RemoveRange(index, count)
        End Sub

        Friend Shared Sub SetWeakReferenceCapacity(target As Object, capacity As Integer)
            ' Setting Capacity below Count throws ArgumentOutOfRangeException.
            DirectCast(target, List(Of WeakReference)).Capacity = capacity
        End Sub

        Friend Shared Function GetObjectValue(target As Object) As Object
            ' Returns the argument unchanged; no copy is made.
            Return target
        End Function

        Friend Shared Sub ExitMonitor(target As Object)
            ' Monitor.Exit throws SynchronizationLockException when the calling thread does not
            ' hold the lock on target.
            System.Threading.Monitor.Exit(target)
        End Sub

        Friend Shared Sub DisposeObject(target As Object)
            DirectCast(target, IDisposable).Dispose()
        End Sub

        ''' <summary>
        ''' target is ignored; this always disposes the current instance.
        ''' </summary>
        Friend Sub DisposeForm(target As Object, disposing As Boolean)
            MyBase.Dispose(disposing)
        End Sub

        Friend Shared Function GetTypeFromHandle(handle As RuntimeTypeHandle) As Type
            Return Type.GetTypeFromHandle(handle)
        End Function

        Friend Shared Sub AssignPanel4(target As Object, value As Object)
            DirectCast(target, EditorForm).Panel4 = DirectCast(value, Panel)
        End Sub

        Friend Shared Sub AssignLinkLabel3(target As Object, value As Object)
            DirectCast(target, EditorForm).LinkLabel3 = DirectCast(value, LinkLabel)
        End Sub

        Friend Shared Sub AssignLinkLabel2(target As Object, value As Object)
            DirectCast(target, EditorForm).LinkLabel2 = DirectCast(value, LinkLabel)
        End Sub

        Friend Shared Sub AssignLinkLabel1(target As Object, value As Object)
            DirectCast(target, EditorForm).LinkLabel1 = DirectCast(value, LinkLabel)
        End Sub

        Friend Shared Sub AssignSplitter1(target As Object, value As Object)
            DirectCast(target, EditorForm).Splitter1 = DirectCast(value, Splitter)
        End Sub

        Friend Shared Sub AssignTextBox2(target As Object, value As Object)
            DirectCast(target, EditorForm).TextBox2 = DirectCast(value, TextBox)
        End Sub

        Friend Shared Sub AssignContextMenu(target As Object, value As Object)
            DirectCast(target, EditorForm).ContextMenuStrip1 = DirectCast(value, ContextMenuStrip)
        End Sub

        Friend Shared Sub AssignCutMenuItem(target As Object, value As Object)
            DirectCast(target, EditorForm).CutMenuItem = DirectCast(value, ToolStripMenuItem)
        End Sub

        Friend Shared Sub AssignCopyMenuItem(target As Object, value As Object)
            DirectCast(target, EditorForm).CopyMenuItem = DirectCast(value, ToolStripMenuItem)
        End Sub

        Friend Shared Sub AssignPasteMenuItem(target As Object, value As Object)
            DirectCast(target, EditorForm).PasteMenuItem = DirectCast(value, ToolStripMenuItem)
        End Sub

        Friend Shared Sub AssignMenuSeparator(target As Object, value As Object)
            DirectCast(target, EditorForm).MenuSeparator = DirectCast(value, ToolStripSeparator)
        End Sub

        Friend Shared Sub AssignSelectAllMenuItem(target As Object, value As Object)
            DirectCast(target, EditorForm).SelectAllMenuItem = DirectCast(value, ToolStripMenuItem)
        End Sub

        Friend Shared Sub AssignDeleteMenuItem(target As Object, value As Object)
            DirectCast(target, EditorForm).DeleteMenuItem = DirectCast(value, ToolStripMenuItem)
        End Sub

        Friend Shared Sub AssignWorker1(target As Object, value As Object)
            DirectCast(target, EditorForm).LoadWorker = DirectCast(value, BackgroundWorker)
        End Sub

        Friend Shared Sub AssignPanel3(target As Object, value As Object)
            DirectCast(target, EditorForm).Panel3 = DirectCast(value, Panel)
        End Sub

        Friend Shared Sub AssignListView1(target As Object, value As Object)
            DirectCast(target, EditorForm).ListView1 = DirectCast(value, ListView)
        End Sub

        Friend Shared Sub AssignColumnHeader1(target As Object, value As Object)
            DirectCast(target, EditorForm).ColumnHeader1 = DirectCast(value, ColumnHeader)
        End Sub

        Friend Shared Sub AssignColumnHeader2(target As Object, value As Object)
            DirectCast(target, EditorForm).ColumnHeader2 = DirectCast(value, ColumnHeader)
        End Sub

        Friend Shared Sub AssignColumnHeader3(target As Object, value As Object)
            DirectCast(target, EditorForm).ColumnHeader3 = DirectCast(value, ColumnHeader)
        End Sub

        Friend Shared Sub AssignColumnHeader4(target As Object, value As Object)
            DirectCast(target, EditorForm).ColumnHeader4 = DirectCast(value, ColumnHeader)
        End Sub

        Friend Shared Sub AssignColumnHeader5(target As Object, value As Object)
            DirectCast(target, EditorForm).ColumnHeader5 = DirectCast(value, ColumnHeader)
        End Sub

        Friend Shared Sub AssignWorker2(target As Object, value As Object)
            DirectCast(target, EditorForm).Worker2 = DirectCast(value, BackgroundWorker)
        End Sub

        Friend Shared Sub AssignWorker3(target As Object, value As Object)
            DirectCast(target, EditorForm).Worker3 = DirectCast(value, BackgroundWorker)
        End Sub

        Friend Shared Sub AssignPanel1(target As Object, value As Object)
            DirectCast(target, EditorForm).Panel1 = DirectCast(value, Panel)
        End Sub

    End Class

End Namespace
