Imports System.ComponentModel
Imports App.Reporting
Imports Persistence

Namespace App.Forms8
Partial Class MainForm

    Private Sub LoadRanges(sender As Object, e As DoWorkEventArgs)
        Invoke(New EventHandler(AddressOf ShowRanges), New Object() {DatabaseQueries.LoadTableByDateRange(_fromDatePicker, _toDatePicker), EventArgs.Empty})
    End Sub

    Private Sub ShowRanges(table As DataTable, e As EventArgs)
        DataGridView1.DataSource = table
    End Sub

    Private Sub OnRangesLoaded(sender As Object, e As RunWorkerCompletedEventArgs)
        SetControlVisible(GetMyProgress1(Me), False)
    End Sub

    Private Function IsValidInput(category As Object) As Boolean
        Return GetComboBox1(Me).Items.Contains(category)
    End Function

    Friend Shared Function GetResourceObject(n As Integer) As Object
        Return Localization3.ResourceLookup.GetString(n)
    End Function
    Friend Shared Function CompareStrings(a As Object, b As Object, textCompare As Boolean) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(a), CStr(b), textCompare)
    End Function
    Friend Shared Function GetComboBox1(f As MainForm) As ComboBox
        Return f.ComboBox1
    End Function
    Friend Shared Function GetComboText(c As Object) As String
        Return CType(c, ComboBox).Text
    End Function
    Friend Shared Function GetTextBox1(f As MainForm) As TextBox
        Return f.TextBox1
    End Function
    Friend Shared Function GetTextBox2(f As MainForm) As TextBox
        Return f.TextBox2
    End Function
    Friend Shared Function GetTextBoxText(t As Object) As String
        Return CType(t, TextBox).Text
    End Function
    Friend Shared Function GetDateTimePicker1(f As MainForm) As DateTimePicker
        Return f.DateTimePicker1
    End Function
    Friend Shared Function GetPickerDate(p As Object) As Date
        Return CType(p, DateTimePicker).Value
    End Function
    Friend Shared Function GetDataGridView1(f As MainForm) As DataGridView
        Return f.DataGridView1
    End Function
    Friend Shared Function GetMyProgress1(f As MainForm) As Utilities2.ProgressIndicator
        Return f._progressBar
    End Function
    Friend Shared Function ReadFormName(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker1
    End Function
    Friend Shared Function TrimText(s As Object) As String
        Return Trim(CStr(s))
    End Function
    Friend Shared Function GetTextLength(s As Object) As Integer
        Return Len(CStr(s))
    End Function
    Friend Shared Function GetStringLength(s As Object) As Integer
        Return Len(CStr(s))
    End Function
    Friend Shared Function GetMidText(s As Object, start As Integer, length As Integer) As String
        Return Mid(CStr(s), start, length)
    End Function
    Friend Shared Function GetLeftText(s As Object, length As Integer) As String
        Return Strings.Left(CStr(s), length)
    End Function
    Friend Shared Function GetRightText(s As Object, length As Integer) As String
        Return Strings.Right(CStr(s), length)
    End Function
    Friend Shared Function ConcatStrings(a As Object, b As Object) As String
        Return CStr(a) & CStr(b)
    End Function
    Friend Shared Function ConcatThreeStrings(a As Object, b As Object, c As Object) As String
        Return CStr(a) & CStr(b) & CStr(c)
    End Function
    Friend Shared Function JoinStrings(parts As String()) As String
        Return String.Concat(parts)
    End Function
    Friend Shared Function ParseVal(s As Object) As Double
        Return Val(CStr(s))
    End Function
    Friend Shared Function RoundValue(v As Double) As Double
        Return Math.Round(v)
    End Function
    Friend Shared Function ToDoubleValue(s As Object) As Double
        Return CDbl(s)
    End Function
    Friend Shared Function FormatLong(n As Long) As String
        Return CStr(n)
    End Function
    Friend Shared Function FormatValue(d As Object, pattern As Object) As String
        Return Format(d, CStr(pattern))
    End Function
    Friend Shared Function ParseDate(s As Object) As Date
        Return CDate(s)
    End Function
    Friend Shared Function CheckFormText(f As MainForm, s As String) As Boolean
        Return f.TryProcess(s)
    End Function
    Friend Shared Function BuildFormValue(f As MainForm, s As String, prefixLength As Long, totalLength As Long) As String
        Return f.BuildSegment(s, prefixLength, totalLength)
    End Function
    Friend Shared Function ShowFormDialog(f As Object) As DialogResult
        Return CType(f, Form).ShowDialog()
    End Function
    Friend Shared Sub SetControlVisible(c As Object, visible As Boolean)
        CType(c, Control).Visible = visible
    End Sub
    Friend Shared Sub ApplyExportLimit(p As Utilities2.ProgressIndicator, value As Long)
        p.Value = value
    End Sub
    Friend Shared Sub ApplyExportName(p As Utilities2.ProgressIndicator, text As Object)
        p.ProgressText = CStr(text)
    End Sub
    Friend Shared Sub ApplyExportTitle(p As Utilities2.ProgressIndicator, text As Object)
        p.Text = CStr(text)
    End Sub
    Friend Shared Sub FinishExport(p As Utilities2.ProgressIndicator)
        p.Refresh()
    End Sub
    Friend Shared Sub ExportRange(p As Utilities2.ProgressIndicator, done As Long, total As Long)
        p.SetRange(done, total)
    End Sub
    Friend Shared Sub ProcessPendingEvents()
        Application.DoEvents()
    End Sub
    Friend Shared Sub SetWorkerReportsProgress(w As BackgroundWorker, value As Boolean)
        w.WorkerReportsProgress = value
    End Sub
    Friend Shared Sub SetWorkerSupportsCancellation(w As BackgroundWorker, value As Boolean)
        w.WorkerSupportsCancellation = value
    End Sub
    Friend Shared Function GetWorkerIsBusy(w As BackgroundWorker) As Boolean
        Return w.IsBusy
    End Function
    Friend Shared Sub StartWorkerAsync(w As BackgroundWorker)
        w.RunWorkerAsync()
    End Sub
    Friend Shared Sub SendKeysText(keys As Object)
        SendKeys.Send(CStr(keys))
    End Sub
    Friend Shared Sub SetComboAutoCompleteMode(c As ComboBox, mode As AutoCompleteMode)
        c.AutoCompleteMode = mode
    End Sub
    Friend Shared Sub SetComboAutoCompleteSource(c As ComboBox, source As AutoCompleteSource)
        c.AutoCompleteSource = source
    End Sub
    Friend Shared Function IsEmptyValue(number As Object) As Boolean
        Return DatabaseQueries.RecordExists(number)
    End Function
    Friend Shared Function IsNullValue(tracker As Object) As Boolean
        Return DatabaseQueries.UpdateRecord(tracker)
    End Function
    Friend Shared Function IsZeroValue(tracker As Object) As Boolean
        Return DatabaseQueries.InsertRecord(tracker)
    End Function
    Friend Shared Function IsDefaultValue(tracker As Object) As Boolean
        Return DatabaseQueries.HasMatchingRow(tracker)
    End Function
    Friend Shared Function MatchesPattern(title As Object, description As Object, owner As Object, status As Object) As Boolean
        Return RecordRepository.SaveRecord(title, description, owner, status)
    End Function
    Friend Shared Function IsValidPattern(record As Object) As Boolean
        Return RecordRepository.InsertRecord(record)
    End Function

End Class
End Namespace
