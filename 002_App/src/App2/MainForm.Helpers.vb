Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Namespace App2
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub LoadLabelList(sender As Object, e As DoWorkEventArgs)
        _cachedState = ReadLabels(QueryCalibrators("SELECT DISTINCT label FROM calibrator"))
        _isInitialized = True
    End Sub

    Private Sub SearchLabelList(sender As Object, e As DoWorkEventArgs)
        _cachedState = ReadLabels(QueryCalibrators("SELECT DISTINCT label FROM calibrator WHERE label LIKE @p0", "%" & GetTextBoxText(GetTextBox2(Me)) & "%"))
        _isInitialized = True
    End Sub

    Private Shared Function ReadLabels(table As DataTable) As String()
        Return (From r As DataRow In table.Rows Select CStr(r(0))).ToArray()
    End Function

    Private Shared Function QueryCalibrators(sql As String, ParamArray values() As Object) As DataTable
        Dim table As New DataTable
        Using command As New MySqlCommand(sql, CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection))
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using adapter As New MySqlDataAdapter(command)
                adapter.Fill(table)
            End Using
        End Using
        Return table
    End Function

    Private Shared Function ExecuteCalibrators(sql As String, ParamArray values() As Object) As Boolean
        Using command As New MySqlCommand(sql, CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection))
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return command.ExecuteNonQuery() > 0
        End Using
    End Function

    Friend Shared Function HasLabel(label As Object) As Boolean
        Return QueryCalibrators("SELECT id FROM calibrator WHERE label = @p0", label).Rows.Count > 0
    End Function
    Friend Shared Function IsMatchingValue(label As Object, title As Object) As Boolean
        Return QueryCalibrators("SELECT id FROM calibrator WHERE label = @p0 AND title = @p1", label, title).Rows.Count > 0
    End Function
    Friend Shared Function IsValidId(id As Long) As Boolean
        Return QueryCalibrators("SELECT id FROM calibrator WHERE id = @p0", id).Rows.Count > 0
    End Function
    Friend Shared Function IsValidInput(r As Calibration.Calibrator) As Boolean
        Return ExecuteCalibrators("INSERT INTO calibrator (label, title, scale, ratio, weight) VALUES (@p0, @p1, @p2, @p3, @p4)", r.Label, r.Title, r.Scale, r.Ratio, r.Weight)
    End Function
    Friend Shared Function IsReadyState(r As Calibration.Calibrator) As Boolean
        Return ExecuteCalibrators("UPDATE calibrator SET scale = @p2, ratio = @p3, weight = @p4 WHERE label = @p0 AND title = @p1", r.Label, r.Title, r.Scale, r.Ratio, r.Weight)
    End Function
    Friend Shared Function IsEmptyValue(r As Calibration.Calibrator) As Boolean
        Return ExecuteCalibrators("UPDATE calibrator SET label = @p0, title = @p1, scale = @p2, ratio = @p3, weight = @p4 WHERE id = @p5", r.Label, r.Title, r.Scale, r.Ratio, r.Weight, r.Offset)
    End Function
    Friend Shared Function IsSameValue(label As Object, title As Object) As Boolean
        Return ExecuteCalibrators("DELETE FROM calibrator WHERE label = @p0 AND title = @p1", label, title)
    End Function
    Friend Shared Function IsFlagSet(label As Object) As Boolean
        Return ExecuteCalibrators("DELETE FROM calibrator WHERE label = @p0", label)
    End Function
    Friend Shared Function ApplyLookupRule(label As Object) As DataTable
        Return QueryCalibrators("SELECT id, label, title, scale, ratio, weight FROM calibrator WHERE label = @p0", label)
    End Function
    Friend Shared Function ApplyCustomRule(text As Object) As DataTable
        Return QueryCalibrators("SELECT id, label, title, scale, ratio, weight FROM calibrator WHERE label LIKE @p0", "%" & CStr(text) & "%")
    End Function
    Friend Shared Function IsAccessAllowed(grid As DataGridView, file As String) As Boolean
        Return DataExport2.ExportHelper.LoadExcelIntoGrid(grid, file)
    End Function

    Friend Shared Function LookupString(n As Integer) As String
        Return Localization3.ResourceLookup.GetString(n)
    End Function
    Friend Shared Function GetText(n As Integer) As String
        Return Localization3.ResourceLookup.GetString(n)
    End Function
    Friend Shared Function GetRecordGrid(f As MainForm) As DataGridView
        Return f.DataGridView1
    End Function
    Friend Shared Function GetResultGrid(f As MainForm) As DataGridView
        Return f.DataGridView1
    End Function
    Friend Shared Function GetRecordList(f As MainForm) As ListView
        Return f.ListView1
    End Function
    Friend Shared Function GetListView(f As MainForm) As ListView
        Return f.ListView1
    End Function
    Friend Shared Function GetProgressBar1(f As MainForm) As Utilities2.ProgressIndicator
        Return f.ProgressBar1
    End Function
    Friend Shared Function GetProgressStyle(f As MainForm) As Control
        Return f.Panel5
    End Function
    Friend Shared Function GetLabel4(f As MainForm) As Label
        Return f.Label4
    End Function
    Friend Shared Function GetTextBox1(f As MainForm) As TextBox
        Return f.TextBox1
    End Function
    Friend Shared Function GetTextBox2(f As MainForm) As TextBox
        Return f.TextBox2
    End Function
    Friend Shared Function GetTextBox3(f As MainForm) As TextBox
        Return f.TextBox3
    End Function
    Friend Shared Function GetTextBox4(f As MainForm) As TextBox
        Return f.TextBox4
    End Function
    Friend Shared Function GetTextBox5(f As MainForm) As TextBox
        Return f.TextBox5
    End Function
    Friend Shared Function GetComboBox1(f As MainForm) As ComboBox
        Return f.ComboBox1
    End Function
    Friend Shared Function GetRecordSource(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker1
    End Function
    Friend Shared Function GetBindingSource(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker2
    End Function
    Friend Shared Function GetDataSourceHandle(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker3
    End Function
    Friend Shared Function GetDesignerState(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker4
    End Function
    Friend Shared Sub SetWorkerReportsProgress(w As BackgroundWorker, v As Boolean)
        w.WorkerReportsProgress = v
    End Sub
    Friend Shared Sub SetWorkerSupportsCancellation(w As BackgroundWorker, v As Boolean)
        w.WorkerSupportsCancellation = v
    End Sub
    Friend Shared Function GetWorkerIsBusy(w As BackgroundWorker) As Boolean
        Return w.IsBusy
    End Function
    Friend Shared Sub StartWorkerAsync(w As BackgroundWorker)
        w.RunWorkerAsync()
    End Sub
    Friend Shared Sub RemoveHubHandler(hub As Events.EventHub, h As Events.EventHub.ProgressHandler)
        hub.RemoveProgressHandler(h)
    End Sub
    Friend Shared Sub RemoveHubRequestHandler(hub As Events.EventHub, h As Events.EventHub.StringEventHandler)
        hub.RemoveStatusHandler(h)
    End Sub
    Friend Shared Sub RefreshSearchView(f As MainForm)
        f.OnSpareHookA()
    End Sub
    Friend Shared Sub ReloadSearchView(f As MainForm)
        f.OnSpareHookB()
    End Sub
    Friend Shared Sub PushObjectToSink(c As Utilities2.ProgressIndicator, host As Control)
        c.Location = New Point((host.ClientSize.Width - c.Width) \ 2, (host.ClientSize.Height - c.Height) \ 2)
    End Sub
    Friend Shared Sub PushLongToSink(c As Utilities2.ProgressIndicator, v As Long)
        c.Value = v
    End Sub
    Friend Shared Sub PushLabelToSink(c As Utilities2.ProgressIndicator, s As String)
        c.ProgressText = s
    End Sub
    Friend Shared Sub RefreshItem(c As Control)
        c.Refresh()
    End Sub
    Friend Shared Sub SetControlVisible(c As Control, v As Boolean)
        c.Visible = v
    End Sub
    Friend Shared Sub ProcessPendingEvents()
        Application.DoEvents()
    End Sub
    Friend Shared Sub FocusControl(c As Control)
        c.Focus()
    End Sub
    Friend Shared Function ShowModalDialog(f As Form) As DialogResult
        Return f.ShowDialog()
    End Function
    Friend Shared Sub SetFileFilter(d As FileDialog, s As String)
        d.Filter = s
    End Sub
    Friend Shared Sub SetFilterIndex(d As FileDialog, v As Integer)
        d.FilterIndex = v
    End Sub
    Friend Shared Sub SetRestoreDirectory(d As FileDialog, v As Boolean)
        d.RestoreDirectory = v
    End Sub
    Friend Shared Function ShowFileDialog(d As FileDialog) As DialogResult
        Return d.ShowDialog()
    End Function
    Friend Shared Function GetFileName(d As FileDialog) As String
        Return d.FileName
    End Function
    Friend Shared Sub ResetForm(f As MainForm)
        f.DataGridView1.ClearSelection()
    End Sub
    Friend Shared Function HasDragData(d As IDataObject, format As String) As Boolean
        Return d.GetDataPresent(format)
    End Function
    Friend Shared Function GetDragData(e As DragEventArgs) As IDataObject
        Return e.Data
    End Function
    Friend Shared Sub SetDragEffect(e As DragEventArgs, v As DragDropEffects)
        e.Effect = v
    End Sub
    Friend Shared Function GetDroppedData(d As IDataObject, format As String, convert As Boolean) As Object
        Return d.GetData(format, convert)
    End Function
    Friend Shared Function CompareStrings(a As Object, b As Object, textCompare As Boolean) As Integer
        Return Global.Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(a), CStr(b), textCompare)
    End Function
    Friend Shared Function TrimValue(v As Object) As String
        Return Trim(CStr(v))
    End Function
    Friend Shared Function TrimText(v As Object) As String
        Return Trim(CStr(v))
    End Function
    Friend Shared Function JoinFourParts(a As Object, b As Object, c As Object, d As Object) As String
        Return CStr(a) & CStr(b) & CStr(c) & CStr(d)
    End Function
    Friend Shared Function JoinThreeParts(a As Object, b As Object, c As Object) As String
        Return CStr(a) & CStr(b) & CStr(c)
    End Function
    Friend Shared Function IntToString(v As Integer) As String
        Return CStr(v)
    End Function
    Friend Shared Function ToLongValue(v As Object) As Long
        Return CLng(v)
    End Function
    Friend Shared Function ToStringValue(v As Object) As String
        Return CStr(v)
    End Function
    Friend Shared Function ConvertValue(v As Object) As String
        Return CStr(v)
    End Function
    Friend Shared Function ParseObjectNumber(v As Object) As Double
        Return Val(v)
    End Function
    Friend Shared Function ParseNumber(v As String) As Double
        Return Val(v)
    End Function
    Friend Shared Function IsDigitChar(c As Char) As Boolean
        Return Char.IsDigit(c)
    End Function
    Friend Shared Function GetKeyPressChar(e As KeyPressEventArgs) As Char
        Return e.KeyChar
    End Function
    Friend Shared Sub SetKeyPressHandled(e As KeyPressEventArgs, v As Boolean)
        e.Handled = v
    End Sub
    Friend Shared Function CharToString(c As Char) As String
        Return CStr(c)
    End Function
    Friend Shared Function InStrWithCompare(s As String, part As String, m As CompareMethod) As Integer
        Return InStr(s, part, m)
    End Function
    Friend Shared Function GetStringLength(s As String) As Integer
        Return Len(s)
    End Function
    Friend Shared Function GetTextBoxText(c As TextBox) As String
        Return c.Text
    End Function
    Friend Shared Sub SetTextBoxText(c As TextBox, v As Object)
        c.Text = CStr(v)
    End Sub
    Friend Shared Function GetComboText(c As ComboBox) As String
        Return c.Text
    End Function
    Friend Shared Sub SetComboText(c As ComboBox, v As Object)
        c.Text = CStr(v)
    End Sub
    Friend Shared Sub SetLabelText(c As Control, s As String)
        c.Text = s
    End Sub
    Friend Shared Sub SetGridDataSource(c As DataGridView, v As Object)
        c.DataSource = v
    End Sub
    Friend Shared Function GetGridRowCount(c As DataGridView) As Integer
        Return c.Rows.Count
    End Function
    Friend Shared Function GetGridColumns(c As DataGridView) As DataGridViewColumnCollection
        Return c.Columns
    End Function
    Friend Shared Function GetColumnAt(c As DataGridViewColumnCollection, i As Integer) As DataGridViewColumn
        Return c(i)
    End Function
    Friend Shared Function GetColumnHeaderText(c As DataGridViewColumn) As String
        Return c.HeaderText
    End Function
    Friend Shared Function GetCurrentCell(c As DataGridView) As DataGridViewCell
        Return c.CurrentCell
    End Function
    Friend Shared Function GetCellRowIndex(c As DataGridViewCell) As Integer
        Return c.RowIndex
    End Function
    Friend Shared Function GetGridRows(c As DataGridView) As DataGridViewRowCollection
        Return c.Rows
    End Function
    Friend Shared Function GetRowAt(c As DataGridViewRowCollection, i As Integer) As DataGridViewRow
        Return c(i)
    End Function
    Friend Shared Function GetRowCells(c As DataGridViewRow) As DataGridViewCellCollection
        Return c.Cells
    End Function
    Friend Shared Function GetCellAt(c As DataGridViewCellCollection, i As Integer) As DataGridViewCell
        Return c(i)
    End Function
    Friend Shared Function GetCellValue(c As DataGridViewCell) As Object
        Return c.Value
    End Function
    Friend Shared Function GetListViewItems(c As ListView) As ListView.ListViewItemCollection
        Return c.Items
    End Function
    Friend Shared Sub ClearListViewItems(c As ListView.ListViewItemCollection)
        c.Clear()
    End Sub
    Friend Shared Sub AddListViewItem(c As ListView.ListViewItemCollection, v As ListViewItem)
        c.Add(v)
    End Sub
    Friend Shared Function GetArrayUpperBound(a As Object, d As Integer) As Integer
        Return UBound(CType(a, Array), d)
    End Function
    Friend Shared Function GetSelectedItems(c As ListView) As ListView.SelectedListViewItemCollection
        Return c.SelectedItems
    End Function
    Friend Shared Function GetSelectedItemCount(c As ListView.SelectedListViewItemCollection) As Integer
        Return c.Count
    End Function
    Friend Shared Function GetSelectedItemAt(c As ListView.SelectedListViewItemCollection, i As Integer) As ListViewItem
        Return c(i)
    End Function
    Friend Shared Function GetSubItems(c As ListViewItem) As ListViewItem.ListViewSubItemCollection
        Return c.SubItems
    End Function
    Friend Shared Function GetSubItemAt(c As ListViewItem.ListViewSubItemCollection, i As Integer) As ListViewItem.ListViewSubItem
        Return c(i)
    End Function
    Friend Shared Function GetSubItemText(c As ListViewItem.ListViewSubItem) As String
        Return c.Text
    End Function
    Friend Shared Function InvokeOnControl(c As Control, d As [Delegate], args As Object()) As Object
        Return c.Invoke(d, args(0), EventArgs.Empty)
    End Function

End Class
End Namespace
