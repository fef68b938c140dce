Imports System.ComponentModel
Imports App.Reporting
Imports Persistence

Namespace App.Ui5
Partial Friend Class MainForm

    Private Sub LoadItems(sender As Object, e As DoWorkEventArgs)
        Dim items() As String = Nothing
        _itemsLoaded = ReaderQueriesExtra.ArrayRecordReader.FillRows(items, DateTimePicker2, DateTimePicker3)
        _items = items
    End Sub

    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs)
        DetachPrimaryHandler(Application2.AppState.Events, New Global.Events.EventHub.ProgressHandler(AddressOf RefreshList))
        DetachSecondaryHandler(Application2.AppState.Events, New Global.Events.EventHub.StringEventHandler(AddressOf OnStatusChanged))
    End Sub

    Private Sub OnDataTableRebound(table As DataTable, e As EventArgs)
        OnDataTableChanged(table, e)
    End Sub

    Friend Sub SetWorker(w As BackgroundWorker)
        BackgroundWorker1 = w
    End Sub
    Friend Sub SetLoader(w As BackgroundWorker)
        BackgroundWorker2 = w
    End Sub
    Friend Sub SetPathHeader(c As ColumnHeader)
        ColumnHeader1 = c
    End Sub
    Friend Sub SetStatusHeader(c As ColumnHeader)
        ColumnHeader2 = c
    End Sub

    Friend Shared Function LookupResource(n As Integer) As Object
        Return Localization3.ResourceLookup.GetString(n)
    End Function
    Friend Shared Sub RegisterReference(instance As Object)
        RegisterInstance(instance)
    End Sub
    Friend Shared Sub AttachPrimaryHandler(hub As Global.Events.EventHub, handler As Global.Events.EventHub.ProgressHandler)
        hub.AddProgressHandler(handler)
    End Sub
    Friend Shared Sub AttachSecondaryHandler(hub As Global.Events.EventHub, handler As Global.Events.EventHub.StringEventHandler)
        hub.AddStatusHandler(handler)
    End Sub
    Friend Shared Sub DetachPrimaryHandler(hub As Global.Events.EventHub, handler As Global.Events.EventHub.ProgressHandler)
        hub.RemoveProgressHandler(handler)
    End Sub
    Friend Shared Sub DetachSecondaryHandler(hub As Global.Events.EventHub, handler As Global.Events.EventHub.StringEventHandler)
        hub.RemoveStatusHandler(handler)
    End Sub
    Friend Shared Sub ReloadFormData(f As MainForm)
        f.ResetState()
    End Sub
    Friend Shared Sub ReloadFormItems(f As MainForm)
        f.ClearPending()
    End Sub
    Friend Shared Function GetMyProgress1(f As MainForm) As Utilities2.ProgressIndicator
        Return f.MyProgress1
    End Function
    Friend Shared Function GetPanel3(f As MainForm) As Panel
        Return f.Panel3
    End Function
    Friend Shared Function GetDataGridView1(f As MainForm) As DataGridView
        Return f.DataGridView1
    End Function
    Friend Shared Function GetListView1(f As MainForm) As ListView
        Return f.ListView1
    End Function
    Friend Shared Function GetLabel4(f As MainForm) As Label
        Return f.Label4
    End Function
    Friend Shared Function GetDateTimePicker1(f As MainForm) As DateTimePicker
        Return f.DateTimePicker1
    End Function
    Friend Shared Function GetDateTimePicker2(f As MainForm) As DateTimePicker
        Return f.DateTimePicker2
    End Function
    Friend Shared Function GetDateTimePicker3(f As MainForm) As DateTimePicker
        Return f.DateTimePicker3
    End Function
    Friend Shared Function GetBackgroundWorker1(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker1
    End Function
    Friend Shared Function GetBackgroundWorker2(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker2
    End Function
    Friend Shared Sub ProcessProgressItem(p As Utilities2.ProgressIndicator, host As Panel)
        p.Location = New Point((host.ClientSize.Width - p.Width) \ 2, (host.ClientSize.Height - p.Height) \ 2)
    End Sub
    Friend Shared Sub SetProgressAmount(p As Utilities2.ProgressIndicator, value As Long)
        p.Value = value
    End Sub
    Friend Shared Sub SetProgressStatus(p As Utilities2.ProgressIndicator, text As Object)
        p.ProgressText = CStr(text)
    End Sub
    Friend Shared Sub SetProgressDetail(p As Utilities2.ProgressIndicator, text As Object)
        p.Text = CStr(text)
    End Sub
    Friend Shared Sub InvokeOperationAction(p As Utilities2.ProgressIndicator)
        p.Refresh()
    End Sub
    Friend Shared Sub SetWorkerSize(p As Utilities2.ProgressIndicator, done As Long, total As Long)
        p.SetRange(done, total)
    End Sub
    Friend Shared Sub SetControlVisible(c As Object, visible As Boolean)
        CType(c, Control).Visible = visible
    End Sub
    Friend Shared Function ShowFormDialog(f As Object) As DialogResult
        Return CType(f, Form).ShowDialog()
    End Function
    Friend Shared Function GetPickerValue(p As Object) As Date
        Return CType(p, DateTimePicker).Value
    End Function
    Friend Shared Sub SetPickerValue(p As Object, value As Date)
        CType(p, DateTimePicker).Value = value
    End Sub
    Friend Shared Function FormatByPattern(d As Object, pattern As Object) As String
        Return Format(d, CStr(pattern))
    End Function
    Friend Shared Function ParseDateText(s As Object) As Date
        Return CDate(s)
    End Function
    Friend Shared Function DateToText(d As Date) As String
        Return CStr(d)
    End Function
    Friend Shared Function ConvertToDate(v As Object) As Date
        Return CDate(v)
    End Function
    Friend Shared Function GetCurrentTime() As Date
        Return Now
    End Function
    Friend Shared Function ConcatStrings(a As Object, b As Object) As String
        Return CStr(a) & CStr(b)
    End Function
    Friend Shared Function ConcatStrings(parts As String()) As String
        Return String.Concat(parts)
    End Function
    Friend Shared Function CompareStrings(a As Object, b As Object, textCompare As Boolean) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(a), CStr(b), textCompare)
    End Function
    Friend Shared Function TrimString(s As Object) As String
        Return Trim(CStr(s))
    End Function
    Friend Shared Function GetStringLength(s As Object) As Integer
        Return Len(CStr(s))
    End Function
    Friend Shared Function GetLength(s As Object) As Integer
        Return Len(CStr(s))
    End Function
    Friend Shared Function GetSubstring(s As Object, start As Integer, length As Integer) As String
        Return Mid(CStr(s), start, length)
    End Function
    Friend Shared Function GetLeftPart(s As Object, length As Integer) As String
        Return Strings.Left(CStr(s), length)
    End Function
    Friend Shared Function GetRightPart(s As Object, length As Integer) As String
        Return Strings.Right(CStr(s), length)
    End Function
    Friend Shared Function ParseValToDouble(s As Object) As Double
        Return Val(CStr(s))
    End Function
    Friend Shared Function RoundValue(v As Double) As Double
        Return Math.Round(v)
    End Function
    Friend Shared Function ConvertToDouble(s As Object) As Double
        Return CDbl(s)
    End Function
    Friend Shared Function ConvertToString(v As Object) As String
        Return CStr(v)
    End Function
    Friend Shared Function LongToText(n As Long) As String
        Return CStr(n)
    End Function
    Friend Shared Function IntToText(n As Integer) As String
        Return CStr(n)
    End Function
    Friend Shared Sub ProcessPendingEvents()
        Application.DoEvents()
    End Sub
    Friend Shared Sub CollectGarbage()
        GC.Collect()
    End Sub
    Friend Shared Function GetColumnCount(g As DataGridView) As Integer
        Return g.ColumnCount
    End Function
    Friend Shared Function GetGridColumns(g As DataGridView) As DataGridViewColumnCollection
        Return g.Columns
    End Function
    Friend Shared Function GetGridColumn(c As DataGridViewColumnCollection, i As Integer) As DataGridViewColumn
        Return c(i)
    End Function
    Friend Shared Function GetColumnHeaderText(c As DataGridViewColumn) As String
        Return c.HeaderText
    End Function
    Friend Shared Function GetGridRowCount(g As DataGridView) As Integer
        Return g.Rows.Count
    End Function
    Friend Shared Function GetGridRows(g As DataGridView) As DataGridViewRowCollection
        Return g.Rows
    End Function
    Friend Shared Function GetGridRow(r As DataGridViewRowCollection, i As Integer) As DataGridViewRow
        Return r(i)
    End Function
    Friend Shared Function GetRowCells(r As DataGridViewRow) As DataGridViewCellCollection
        Return r.Cells
    End Function
    Friend Shared Function GetRowCell(c As DataGridViewCellCollection, i As Integer) As DataGridViewCell
        Return c(i)
    End Function
    Friend Shared Function GetCellValue(c As DataGridViewCell) As Object
        Return c.Value
    End Function
    Friend Shared Sub SetGridDataSource(g As DataGridView, table As Object)
        g.DataSource = table
    End Sub
    Friend Shared Sub SetLabelText(l As Label, text As String)
        l.Text = text
    End Sub
    Friend Shared Function GetListViewItems(lv As ListView) As ListView.ListViewItemCollection
        Return lv.Items
    End Function
    Friend Shared Sub ClearListViewItems(items As ListView.ListViewItemCollection)
        items.Clear()
    End Sub
    Friend Shared Sub AddListViewItem(items As ListView.ListViewItemCollection, item As ListViewItem)
        items.Add(item)
    End Sub
    Friend Shared Function GetSubItems(item As ListViewItem) As ListViewItem.ListViewSubItemCollection
        Return item.SubItems
    End Function
    Friend Shared Sub AddSubItemText(s As ListViewItem.ListViewSubItemCollection, text As String)
        s.Add(text)
    End Sub
    Friend Shared Function GetSubItem(s As ListViewItem.ListViewSubItemCollection, i As Integer) As ListViewItem.ListViewSubItem
        Return s(i)
    End Function
    Friend Shared Function GetSubItemText(s As ListViewItem.ListViewSubItem) As String
        Return s.Text
    End Function
    Friend Shared Function GetSelectedItems(lv As ListView) As ListView.SelectedListViewItemCollection
        Return lv.SelectedItems
    End Function
    Friend Shared Function GetSelectedItemCount(s As ListView.SelectedListViewItemCollection) As Integer
        Return s.Count
    End Function
    Friend Shared Function GetSelectedItem(s As ListView.SelectedListViewItemCollection, i As Integer) As ListViewItem
        Return s(i)
    End Function
    Friend Shared Function GetArrayUpperBound(a As Object, rank As Integer) As Integer
        Return UBound(CType(a, Array), rank)
    End Function
    Friend Shared Sub SetWorkerReportsProgress(w As BackgroundWorker, value As Boolean)
        w.WorkerReportsProgress = value
    End Sub
    Friend Shared Sub SetWorkerSupportsCancellation(w As BackgroundWorker, value As Boolean)
        w.WorkerSupportsCancellation = value
    End Sub
    Friend Shared Function IsWorkerBusy(w As BackgroundWorker) As Boolean
        Return w.IsBusy
    End Function
    Friend Shared Sub StartWorker(w As BackgroundWorker)
        w.RunWorkerAsync()
    End Sub
    Friend Shared Sub InvokeOnUiThread(c As Control, d As [Delegate], args As Object())
        c.Invoke(d, New Object() {args(0), EventArgs.Empty})
    End Sub
    Friend Shared Sub SetFileDialogFilter(d As FileDialog, filter As Object)
        d.Filter = CStr(filter)
    End Sub
    Friend Shared Sub SetFileDialogFilterIndex(d As FileDialog, index As Integer)
        d.FilterIndex = index
    End Sub
    Friend Shared Sub SetRestoreDirectory(d As FileDialog, value As Boolean)
        d.RestoreDirectory = value
    End Sub
    Friend Shared Function ShowCommonDialog(d As CommonDialog) As DialogResult
        Return d.ShowDialog()
    End Function
    Friend Shared Function GetFileDialogFileName(d As FileDialog) As String
        Return d.FileName
    End Function
    Friend Shared Function AreValuesEqual(grid As Object, fileName As Object) As Boolean
        Return DataExport2.ExportHelper.LoadExcelIntoGrid(grid, fileName)
    End Function
    Friend Shared Function IsValidState(f As MainForm) As Boolean
        Return f.TryCheckPrerequisites()
    End Function
    Friend Shared Function HasEntry(f As MainForm, s As String) As Boolean
        Return f.TryExecute(s)
    End Function
    Friend Shared Function GetRecordValue(f As MainForm, s As String, offset As Long, totalLength As Long) As String
        Return f.RepeatTo(s, offset, totalLength)
    End Function
    Friend Shared Sub SaveRecord(f As MainForm, carrier As String, firstNumber As String, lastNumber As String, shipDate As Date)
        f.ExportRows(carrier, firstNumber, lastNumber, shipDate)
    End Sub
    Friend Shared Sub SaveEntry(f As MainForm, senderName As String, startCode As String, endCode As String, addDate As Date)
        f.WriteExportRange(senderName, startCode, endCode, addDate)
    End Sub
    Friend Shared Function ReadLongLookup(item As Object, fromPicker As Object, toPicker As Object) As Long
        Return DatabaseQueries.LoadFilteredTable(fromPicker, toPicker, item).Rows.Count
    End Function
    Friend Shared Function InvokeHelperWithThree(fromPicker As Object, toPicker As Object, key As Object) As DataTable
        Return DatabaseQueries.LoadFilteredTable(fromPicker, toPicker, key)
    End Function
    Friend Shared Function IsHelperValid(number As Object) As Boolean
        Return DatabaseQueries.RecordExists(number)
    End Function
    Friend Shared Function IsHelperReady(tracker As Object) As Boolean
        Return DatabaseQueries.UpdateRecord(tracker)
    End Function
    Friend Shared Function IsHelperActive(tracker As Object) As Boolean
        Return DatabaseQueries.InsertRecord(tracker)
    End Function
    Friend Shared Function IsHelperEnabled(tracker As Object) As Boolean
        Return DatabaseQueries.HasMatchingRow(tracker)
    End Function
    Friend Shared Function TryProcessRecord(title As Object, description As Object, owner As Object, category As Object) As Boolean
        Return RecordRepository.SaveRecord(title, description, owner, category)
    End Function
    Friend Shared Function ValidateRecord(record As Object) As Boolean
        Return RecordRepository.InsertRecord(record)
    End Function

End Class
End Namespace
