' Export and bulk-entry logic for the main form's grid. It covers a header check on grid columns 1
' to 3, a dialog-driven grid export, a row-by-row save that turns each grid row into a saved entry
' and a status record, and a range generator that builds codes between a start and an end code.
' The two long-running loops share the form's progress control and the _cancelRequested flag, and
' pump pending events on each pass so that a cancel can be seen. The shared helpers at the end
' take Object arguments and cast them to form, control, list or weak-reference types, so a wrong
' argument type fails at the cast.
Imports System.ComponentModel
Imports App.Dialogs
Imports App.Dialogs3
Imports Records3
Imports Timing
Imports DataExport2

Namespace App.Ui5
Partial Friend Class MainForm
    Inherits Form

    ''' <summary>
    ''' Returns True only when the headers of columns 1, 2 and 3 each match their resource string;
    ''' column 0 is not checked, and any exception while reading the headers yields False instead of
    ''' propagating.
    ''' </summary>
    Private Function TryCheckPrerequisites() As Boolean
        Dim flag As Boolean = False

        Try
            Dim lastColumn As Long = GetColumnCount(GetDataGridView1(Me)) - 1
            ' The comparisons are nested, so a mismatch at column 1 skips reading columns 2 and 3.
            If CompareStrings(GetColumnHeaderText(GetGridColumn(GetGridColumns(GetDataGridView1(Me)), 1)), LookupResource(10424), False) = 0 Then
                If CompareStrings(GetColumnHeaderText(GetGridColumn(GetGridColumns(GetDataGridView1(Me)), 2)), LookupResource(10470), False) = 0 Then
                    If CompareStrings(GetColumnHeaderText(GetGridColumn(GetGridColumns(GetDataGridView1(Me)), 3)), LookupResource(70476), False) = 0 Then
                        flag = True
                    End If
                End If
            End If
        Catch ex As Exception
            flag = False
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' 导出表格，成功后弹出提示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CheckBindingValid(sender As Object, e As EventArgs)
        ' The export helper runs its own dialog with the two resource strings; the confirmation
        ' form appears only when it returns True, so a cancelled or failed export shows nothing.
        If ExportHelper.ExportGridWithDialog(GetDataGridView1(Me), CStr(LookupResource(26216)), CStr(LookupResource(3540))) Then
            Dim dia As New DraggableForm(CStr(LookupResource(26228)), CStr(LookupResource(3332)))
            ShowFormDialog(dia)
        End If
    End Sub

    ''' <summary>
    ''' 逐行保存表格中的记录
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ExportRows(sender As Object, e As EventArgs)
        Dim owner As String
        Dim title As String
        Dim description As String
        Dim record As StatusRecord

        ' _isDirty gates the whole save; when it is False, only a message is shown and nothing is
        ' written.
        If _isDirty Then
            ' An invalid form state stops before the confirmation prompt, so no row is touched.
            If Not IsValidState(Me) Then
                Dim dia As New DraggableForm(CStr(LookupResource(26634)), CStr(LookupResource(3332)))
                ShowFormDialog(dia)
                Exit Sub
            End If

            Dim prompt As New PromptForm(CStr(LookupResource(70334)), CStr(LookupResource(16034)))
            ' Only an OK result starts the save; any other result leaves the grid and the picker
            ' unchanged.
            If ShowFormDialog(prompt) = DialogResult.OK Then
                Dim tracker As New TimestampTracker
                ' The progress control is configured and made visible before the loop, so its
                ' status is set when it first appears.
                SetProgressAmount(GetMyProgress1(Me), 1L)
                SetProgressStatus(GetMyProgress1(Me), LookupResource(70486))
                InvokeOperationAction(GetMyProgress1(Me))
                SetControlVisible(GetMyProgress1(Me), True)
                ' The picker value is formatted by a pattern, parsed back, and set again with a
                ' resource suffix appended to its text, so the picker is normalised before any row
                ' falls back to it.
                Dim startDate As Date = ParseDateText(FormatByPattern(GetPickerValue(GetDateTimePicker1(Me)), LookupResource(25520)))
                SetPickerValue(GetDateTimePicker1(Me), ParseDateText(ConcatStrings(DateToText(startDate), LookupResource(26470))))
                ' The row count is read once, so rows added during the loop are not processed.
                Dim rowCount As Long = GetGridRowCount(GetDataGridView1(Me))

                For i As Long = 0 To rowCount - 1
                    ' Pumping events on each row keeps the form responsive and lets a handler set
                    ' _cancelRequested; on cancel the progress is hidden, and rows already saved
                    ' stay saved.
                    ProcessPendingEvents()
                    If _cancelRequested Then
                        SetControlVisible(GetMyProgress1(Me), False)
                        Exit Sub
                    End If

                    ' Each row starts from empty fields, so values from the previous row cannot
                    ' carry over.
                    owner = ""
                    title = ""
                    description = ""
                    Dim addDate As Date
                    Try
                        ' Cell 0 holds the date; if it fails to convert, the picker value
                        ' formatted with another pattern is used, so every row gets a date.
                        addDate = ConvertToDate(GetCellValue(GetRowCell(GetRowCells(GetGridRow(GetGridRows(GetDataGridView1(Me)), CInt(i))), 0)))
                    Catch ex As Exception
                        addDate = ParseDateText(FormatByPattern(GetPickerValue(GetDateTimePicker1(Me)), LookupResource(16046)))
                    End Try
                    Try
                        ' Each cell is read in its own Try, so one bad cell blanks only that
                        ' field; owner comes from cell 3, title from cell 1 and description from
                        ' cell 2.
                        owner = CStr(ConvertToString(GetCellValue(GetRowCell(GetRowCells(GetGridRow(GetGridRows(GetDataGridView1(Me)), CInt(i))), 3))))
                    Catch ex As Exception
                        owner = ""
                    End Try
                    Try
                        title = CStr(ConvertToString(GetCellValue(GetRowCell(GetRowCells(GetGridRow(GetGridRows(GetDataGridView1(Me)), CInt(i))), 1))))
                    Catch ex As Exception
                        title = ""
                    End Try
                    Try
                        description = CStr(ConvertToString(GetCellValue(GetRowCell(GetRowCells(GetGridRow(GetGridRows(GetDataGridView1(Me)), CInt(i))), 2))))
                    Catch ex As Exception
                        description = ""
                    End Try
                    ' Every row that reaches this point is saved with whatever was read, even when
                    ' all three text fields are empty.
                    SaveEntry(Me, owner, title, description, addDate)

                    record = New StatusRecord
                    record.Title = title
                    record.Description = description
                    record.Owner = owner
                    ' Every record gets the same fixed category resource.
                    record.Category = LookupResource(10538)
                    ' ValidateRecord receives the whole record, and only when TryProcessRecord
                    ' returns False.
                    If Not TryProcessRecord(record.Title, record.Description, record.Owner, record.Category) Then
                        ValidateRecord(record)
                    End If
                    ' Garbage collection is requested once per row.
                    CollectGarbage()
                Next

                ' The completion dialog is reached only when the loop finishes without a cancel.
                SetControlVisible(GetMyProgress1(Me), False)
                Dim doneDia As New DraggableForm(CStr(LookupResource(70356)), CStr(LookupResource(3332)))
                ShowFormDialog(doneDia)
            End If
        Else
            Dim dia As New DraggableForm(CStr(LookupResource(26706)), CStr(LookupResource(3332)))
            ShowFormDialog(dia)
        End If
    End Sub

    ''' <summary>
    ''' 按起止单号批量生成记录
    ''' </summary>
    ''' <param name="senderName">发件人</param>
    ''' <param name="startCode">起始单号</param>
    ''' <param name="endCode">结束单号</param>
    ''' <param name="addDate">创建时间</param>
    Private Sub WriteExportRange(senderName As String, startCode As String, _
                     endCode As String, addDate As Date)
        Dim code As String
        Dim startText As String
        Dim endText As String
        Dim prefix As String
        Dim prefixLength As Long
        Dim position As Long
        Dim number As Long
        Dim startNumber As Long
        Dim endNumber As Long
        Dim tracker As TimestampTracker

        ' The guards run in order (sender, start code, end code), and each failure shows its own
        ' message; when the trimmed lengths differ, no message is shown and nothing is generated.
        If CompareStrings(senderName, "", False) <> 0 Then
            If CompareStrings(TrimString(startCode), "", False) <> 0 Then
                If CompareStrings(TrimString(endCode), "", False) <> 0 Then
                    ' Equal lengths matter because the numeric width for both codes is taken from
                    ' the start code.
                    If GetStringLength(TrimString(startCode)) = GetStringLength(TrimString(endCode)) Then
                        SetProgressAmount(GetMyProgress1(Me), 1L)
                        SetProgressStatus(GetMyProgress1(Me), LookupResource(70506))
                        InvokeOperationAction(GetMyProgress1(Me))
                        SetControlVisible(GetMyProgress1(Me), True)
                        tracker = New TimestampTracker
                        startText = CStr(TrimString(startCode))
                        endText = CStr(TrimString(endCode))
                        prefix = ""
                        prefixLength = 0

                        ' Scans the start code from the left until HasEntry accepts a character,
                        ' and everything before that character is the prefix. For example, if the
                        ' first accepted character of "AB0123" is at position 3, prefixLength is 2
                        ' and prefix is "AB". If no character is accepted, the loop leaves
                        ' position at length + 1 and the whole code becomes the prefix.
                        For position = 1 To GetLength(startText)
                            If HasEntry(Me, GetSubstring(startText, CInt(position), 1)) Then Exit For
                        Next
                        prefixLength = position - 1
                        If prefixLength > 0 Then
                            prefix = CStr(GetLeftPart(startText, CInt(prefixLength)))
                        End If

                        ' The numeric tail is the rightmost length − prefixLength characters,
                        ' parsed to a double and rounded; "AB0123" gives 123. The end code uses
                        ' the same width, which the equal-length check makes consistent.
                        startNumber = CLng(RoundValue(ParseValToDouble(GetRightPart(startText, CInt(GetLength(startText) - prefixLength)))))
                        endNumber = CLng(RoundValue(ParseValToDouble(GetRightPart(endText, CInt(GetLength(startText) - prefixLength)))))

                        ' A difference of 100000 or more is rejected, so one call produces at most
                        ' 100000 codes (start to start + 99999). A negative difference is
                        ' rejected, and equal numbers produce a single code.
                        If endNumber - startNumber >= 100000 Then
                            Dim tooManyDia As New DraggableForm(CStr(LookupResource(70440)), CStr(LookupResource(3332)))
                            ShowFormDialog(tooManyDia)
                        ElseIf endNumber - startNumber < 0 Then
                            Dim orderDia As New DraggableForm(CStr(LookupResource(70150)), CStr(LookupResource(3332)))
                            ShowFormDialog(orderDia)
                        Else
                            ' The range is inclusive. A cancel returns at once, and codes already
                            ' handled stay handled.
                            For number = startNumber To endNumber
                                ProcessPendingEvents()
                                If _cancelRequested Then
                                    Exit Sub
                                End If
                                ' Progress is the count done so far out of the total. For example,
                                ' 123 to 125 reports 0/3, then 1/3, then 2/3.
                                SetWorkerSize(GetMyProgress1(Me), number - startNumber, endNumber - startNumber + 1L)
                                ' The code is rebuilt as the prefix plus GetRecordValue of the
                                ' number text, which also receives the prefix length and the start
                                ' code's full length.
                                code = CStr(ConcatStrings(prefix, GetRecordValue(Me, LongToText(number), prefixLength, GetLength(startText))))
                                ' One tracker instance is reused for every code, with its text and
                                ' time fields overwritten on each pass.
                                tracker.FirstText = code
                                tracker.StartTime = addDate
                                tracker.SecondText = senderName
                                ' The detail text joins resource labels with the code, the count
                                ' done so far and the total.
                                SetProgressDetail(GetMyProgress1(Me), ConcatStrings(New String() {CStr(LookupResource(70526)), code, CStr(LookupResource(26670)), CStr(LongToText(number - startNumber)), CStr(LookupResource(26686)), CStr(LongToText(endNumber - startNumber + 1L))}))
                                ' IsHelperEnabled runs with the tracker only for codes that
                                ' IsHelperValid accepts; other codes are skipped silently.
                                If IsHelperValid(code) Then
                                    IsHelperEnabled(tracker)
                                End If
                            Next
                        End If
                    End If
                Else
                    Dim endDia As New DraggableForm(CStr(LookupResource(70224)), CStr(LookupResource(3332)))
                    ShowFormDialog(endDia)
                End If
            Else
                Dim startDia As New DraggableForm(CStr(LookupResource(70246)), CStr(LookupResource(3332)))
                ShowFormDialog(startDia)
            End If
        Else
            Dim senderDia As New DraggableForm(CStr(LookupResource(70268)), CStr(LookupResource(3332)))
            ShowFormDialog(senderDia)
        End If
    End Sub

    ''' <summary>
    ''' Forwards to the bootstrapper's Initialize.
    ''' </summary>
    Friend Shared Sub InitializeStartup()
        Global.Startup2.Bootstrapper.Initialize()
    End Sub
    ''' <summary>
    ''' Constant helpers that always return the same value.
    ''' </summary>
    Friend Shared Function AlwaysTrue() As Boolean
        Return True
    End Function
    Friend Shared Function AlwaysFalse() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' The instance must be a Form and the handler a FormClosingEventHandler, or the cast throws.
    ''' </summary>
    Friend Shared Sub AddFormClosingHandler(instance As Object, handler As Object)
        AddHandler CType(instance, Form).FormClosing, CType(handler, FormClosingEventHandler)
    End Sub
    Friend Shared Sub AddLoadHandler(instance As Object, handler As Object)
        AddHandler CType(instance, Form).Load, CType(handler, EventHandler)
    End Sub
    ''' <summary>
    ''' Resize is attached on Control, so any control works here, not only forms.
    ''' </summary>
    Friend Shared Sub AddResizeHandler(instance As Object, handler As Object)
        AddHandler CType(instance, Control).Resize, CType(handler, EventHandler)
    End Sub
    ''' <summary>
    ''' Only forwards the instance to RegisterReference.
    ''' </summary>
    Friend Shared Sub ReleaseResources(instance As Object)
        RegisterReference(instance)
    End Sub
    ''' <summary>
    ''' Runs InitializeComponent again on the given MainForm.
    ''' </summary>
    Friend Shared Sub InvokeLayoutRefresh(instance As Object)
        CType(instance, MainForm).InitializeComponent()
    End Sub
    ''' <summary>
    ''' The weak-reference helpers cast their argument to List(Of WeakReference) and expose its
    ''' count, capacity, range removal and capacity setter.
    ''' </summary>
    Friend Shared Function GetWeakRefCount(list As Object) As Integer
        Return CType(list, List(Of WeakReference)).Count
    End Function
    Friend Shared Function GetWeakRefCapacity(list As Object) As Integer
        Return CType(list, List(Of WeakReference)).Capacity
    End Function
    Friend Shared Function IsWeakRefAlive(reference As Object) As Boolean
        Return CType(reference, WeakReference).IsAlive
    End Function
    ''' <summary>
    ''' RemoveRange throws when index and count do not describe a range inside the list.
    ''' </summary>
    Friend Shared Sub RemoveWeakRefRange(list As Object, index As Integer, count As Integer)
        CType(list, List(Of WeakReference)).RemoveRange(index, count)
    End Sub
    ''' <summary>
    ''' Setting Capacity below the current Count throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend Shared Sub SetWeakRefCapacity(list As Object, capacity As Integer)
        CType(list, List(Of WeakReference)).Capacity = capacity
    End Sub
    ''' <summary>
    ''' Returns the same reference it was given.
    ''' </summary>
    Friend Shared Function GetObjectValueCopy(value As Object) As Object
        Return value
    End Function
    ''' <summary>
    ''' Monitor.Exit throws SynchronizationLockException when the calling thread does not hold the
    ''' lock.
    ''' </summary>
    Friend Shared Sub ExitMonitor(lockObject As Object)
        System.Threading.Monitor.Exit(lockObject)
    End Sub
    Friend Shared Sub DisposeObject(target As Object)
        CType(target, IDisposable).Dispose()
    End Sub
    ''' <summary>
    ''' Passes the disposing flag through to the form's Dispose overload.
    ''' </summary>
    Friend Shared Sub DisposeForm(form As Object, disposing As Boolean)
        CType(form, MainForm).Dispose(disposing)
    End Sub
    Friend Shared Function GetTypeFromHandle(handle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(handle)
    End Function
    ''' <summary>
    ''' The worker and column-header setters go through the form's Set methods instead of assigning
    ''' fields directly.
    ''' </summary>
    Friend Shared Sub SetBackgroundWorker(instance As Object, value As Object)
        CType(instance, MainForm).SetWorker(CType(value, BackgroundWorker))
    End Sub
    Friend Shared Sub SetColumnHeader(instance As Object, value As Object)
        CType(instance, MainForm).SetPathHeader(CType(value, ColumnHeader))
    End Sub
    Friend Shared Sub SetExportWorker(instance As Object, value As Object)
        CType(instance, MainForm).SetLoader(CType(value, BackgroundWorker))
    End Sub
    ''' <summary>
    ''' The remaining Assign helpers set the form's control fields directly from the cast value.
    ''' </summary>
    Friend Shared Sub AssignPanelOne(instance As Object, value As Object)
        CType(instance, MainForm).Panel1 = CType(value, Panel)
    End Sub
    Friend Shared Sub AssignListView(instance As Object, value As Object)
        CType(instance, MainForm).ListView1 = CType(value, ListView)
    End Sub
    Friend Shared Sub SetHeaderColumn(instance As Object, value As Object)
        CType(instance, MainForm).SetStatusHeader(CType(value, ColumnHeader))
    End Sub
    Friend Shared Sub AssignSplitter(instance As Object, value As Object)
        CType(instance, MainForm).Splitter1 = CType(value, Splitter)
    End Sub
    Friend Shared Sub AssignPanelTwo(instance As Object, value As Object)
        CType(instance, MainForm).Panel2 = CType(value, Panel)
    End Sub
    Friend Shared Sub AssignButtonSix(instance As Object, value As Object)
        CType(instance, MainForm).Button6 = CType(value, Button)
    End Sub
    Friend Shared Sub AssignButtonFive(instance As Object, value As Object)
        CType(instance, MainForm).Button5 = CType(value, Button)
    End Sub
    Friend Shared Sub AssignButtonFour(instance As Object, value As Object)
        CType(instance, MainForm).Button4 = CType(value, Button)
    End Sub
    Friend Shared Sub AssignLabelNine(instance As Object, value As Object)
        CType(instance, MainForm).Label9 = CType(value, Label)
    End Sub
    Friend Shared Sub AssignLabelEight(instance As Object, value As Object)
        CType(instance, MainForm).Label8 = CType(value, Label)
    End Sub
    Friend Shared Sub AssignLabelSix(instance As Object, value As Object)
        CType(instance, MainForm).Label6 = CType(value, Label)
    End Sub
    Friend Shared Sub AssignButtonThree(instance As Object, value As Object)
        CType(instance, MainForm).Button3 = CType(value, Button)
    End Sub
    Friend Shared Sub AssignDatePickerThree(instance As Object, value As Object)
        CType(instance, MainForm).DateTimePicker3 = CType(value, DateTimePicker)
    End Sub
    Friend Shared Sub AssignDatePickerTwo(instance As Object, value As Object)
        CType(instance, MainForm).DateTimePicker2 = CType(value, DateTimePicker)
    End Sub
    Friend Shared Sub AssignButtonTwo(instance As Object, value As Object)
        CType(instance, MainForm).Button2 = CType(value, Button)
    End Sub
    Friend Shared Sub AssignButtonOne(instance As Object, value As Object)
        CType(instance, MainForm).Button1 = CType(value, Button)
    End Sub
    Friend Shared Sub AssignLabelTwo(instance As Object, value As Object)
        CType(instance, MainForm).Label2 = CType(value, Label)
    End Sub
    Friend Shared Sub AssignDatePickerOne(instance As Object, value As Object)
        CType(instance, MainForm).DateTimePicker1 = CType(value, DateTimePicker)
    End Sub
    Friend Shared Sub AssignPanelFive(instance As Object, value As Object)
        CType(instance, MainForm).Panel5 = CType(value, Panel)
    End Sub
    Friend Shared Sub AssignLabelOne(instance As Object, value As Object)
        CType(instance, MainForm).Label1 = CType(value, Label)
    End Sub
    Friend Shared Sub AssignLabelFour(instance As Object, value As Object)
        CType(instance, MainForm).Label4 = CType(value, Label)
    End Sub
End Class
End Namespace
