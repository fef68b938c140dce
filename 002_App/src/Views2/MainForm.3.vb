Imports App.Dialogs
Imports App.Dialogs3
Imports App.Defaults
Imports App.Database

Namespace Views2
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private lastCaption As Object

    Private Sub SaveRecord2(ByVal sender As Object, ByVal e As EventArgs)
        Dim editor As EditorForms.MainForm
        Dim rows As String()
        Dim record As DefaultValues
        Dim message As DraggableForm
        Dim confirmed, exists As Boolean
        Dim index As Integer

        editor = New EditorForms.MainForm()
        ' Nothing is saved unless the editor dialog returns OK.
        confirmed = ShowFormDialog(editor) = DialogResult.OK
        If Not confirmed Then
            Exit Sub
        End If

        SetStatusValue(GetStatusBar(Me), 0L)
        SetStatusText(GetStatusBar(Me), DecryptString(47986))
        ReleaseDocumentItem(GetStatusBar(Me))
        SetStatusVisible(GetStatusBar(Me), True)
        ProcessPendingEvents()

        record = New DefaultValues()
        record = Application2.AppState.data1
        ReDim rows(0)
        DatabaseHelper.ReadStringRows(rows)

        '循环读入记录 并转存
        Try
            For index = 0 To rows.Length - 1 Step 1
                ProcessPendingEvents()
                ' Only Description changes per row. Caption comes from the current defaults and is
                ' the same for every row read.
                record.Description = rows(index)
                ' Null rows are skipped rather than saved.
                confirmed = record.Description IsNot Nothing
                If confirmed Then
                    exists = MatchesValue(record.Caption, record.Description)
                    If exists Then
                        IsPositiveValue(record)
                    Else
                        IsEmptyValue(record)
                    End If
                End If
            Next

            ' The caption is stored before the refresh starts, so the refresh sees the caption
            ' that was just saved.
            lastCaption = record.Caption
            SetWorkerReportsProgress(BuildRowSource(Me), True)
            SetWorkerSupportsCancellation(BuildRowSource(Me), True)
            ' The refresh is started only when the worker is idle, so a refresh already in
            ' progress is not started a second time.
            exists = Not IsWorkerBusy(BuildRowSource(Me))
            If exists Then
                StartWorker(BuildRowSource(Me))
            End If
            SetStatusVisible(GetStatusBar(Me), False)
            message = New DraggableForm(DecryptString(48022), DecryptString(3332))
            TrySetFocus(Me)
            ShowFormDialog(message)
        Catch ex As Exception
            SetStatusVisible(GetStatusBar(Me), False)
            message = New DraggableForm(DecryptString(48042), DecryptString(3332))
            TrySetFocus(Me)
            ShowFormDialog(message)
        End Try
    End Sub

    Private Sub BrowseFile(ByVal sender As Object, ByVal e As EventArgs)
        Dim dialog As OpenFileDialog
        Dim message As DraggableForm
        Dim confirmed, result As Boolean

        dialog = New OpenFileDialog()
        SetFileFilter(dialog, DecryptString(26552))
        ' FilterIndex is 1-based, so 2 preselects the second entry of the filter.
        SetFileFilterIndex(dialog, 2)
        ' Restores the process's current directory after the dialog closes, so relative paths
        ' elsewhere are unaffected.
        SetRestoreDirectory(dialog, True)
        confirmed = ShowCommonDialog(dialog) = DialogResult.OK
        If Not confirmed Then
            Exit Sub
        End If

        result = CompareValues(GetDataGrid(Me), GetSelectedFileName(dialog))
        If Not result Then
            Exit Sub
        End If

        ' The row count label is updated before the precondition check, so it shows the loaded
        ' count even when the sheet is rejected.
        SetControlText(GetCountLabel(Me), IntToText(GetGridRowCount(GetDataGrid(Me))))
        ' If the loaded sheet fails the check, an error is shown and the form is not reset.
        result = Not CheckPreconditions(Me)
        If result Then
            message = New DraggableForm(DecryptString(26634), DecryptString(3332))
            ShowFormDialog(message)
            Exit Sub
        End If
        ResetForm(Me)
    End Sub

    Private Function ValidateInputs() As Boolean
        Dim firstMatches, secondMatches, thirdMatches, fourthMatches As Boolean

        ValidateInputs = False

        Try
            Dim lastColumn As Long = GetGridColumnCount(GetDataGrid(Me)) - 1
            ' The first four column headers must match the expected texts in this exact order. Any
            ' exception, such as a sheet with fewer than four columns, yields False.
            firstMatches = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetDataGrid(Me)), 0)), DecryptString(10892), False) = 0
            If firstMatches Then
                secondMatches = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetDataGrid(Me)), 1)), DecryptString(47764), False) = 0
                If secondMatches Then
                    thirdMatches = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetDataGrid(Me)), 2)), DecryptString(10864), False) = 0
                    If thirdMatches Then
                        fourthMatches = CompareStrings(GetColumnHeaderText(GetColumnAt(GetGridColumns(GetDataGrid(Me)), 3)), DecryptString(24738), False) = 0
                        If fourthMatches Then
                            ValidateInputs = True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ValidateInputs = False
        End Try
    End Function

    Private Sub VerifySettings(ByVal sender As Object, ByVal e As EventArgs)
        Dim message As DraggableForm
        Dim exported As Boolean

        Dim defaultName As String = DecryptString(3540)
        exported = DataExport2.ExportHelper.ExportGridWithDialog(GetDataGrid(Me), DecryptString(26216), defaultName)
        If Not exported Then
            Exit Sub
        End If
        message = New DraggableForm(DecryptString(26228), DecryptString(3332))
        ShowFormDialog(message)
    End Sub

    Private Sub HandleDragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim hasFiles As Boolean

        hasFiles = HasDragDataFormat(GetDragData(e), DataFormats.FileDrop)
        ' Only file drops get the Move effect. Anything else gets None, so HandleFileDrop does not
        ' run for it.
        If hasFiles = True Then
            SetDragEffect(e, DragDropEffects.Move)
        Else
            SetDragEffect(e, DragDropEffects.None)
        End If
    End Sub

    Private Sub HandleFileDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim files As String()
        Dim message As DraggableForm
        Dim result As Boolean

        files = GetDragDataValue(GetDragData(e), DataFormats.FileDrop, False)
        ' A drop of several files is ignored without a message. Only a single file is loaded.
        result = files.Length > 1
        If result Then
            Exit Sub
        End If

        result = CompareValues(GetDataGrid(Me), files(0))
        If Not result Then
            Exit Sub
        End If

        SetControlText(GetCountLabel(Me), IntToText(GetGridRowCount(GetDataGrid(Me))))
        result = Not CheckPreconditions(Me)
        If result Then
            message = New DraggableForm(DecryptString(26634), DecryptString(3332))
            ShowFormDialog(message)
            Exit Sub
        End If
        ResetForm(Me)
    End Sub

    Private Sub LoadRecord()
        Dim confirmDialog As PromptForm
        Dim rowIndex As Integer
        Dim overwrite As Boolean
        Dim message As DraggableForm
        Dim asked As Boolean
        Dim index As Integer
        Dim record As DefaultValues
        Dim overwriteDialog As PromptForm
        Dim lastRow, lastIndex As Integer
        Dim confirmed, proceed, result As Boolean

        lastRow = GetGridRowCount(GetDataGrid(Me)) - 1
        ' An empty grid gives lastRow = -1, so the loop body does not run.
        For rowIndex = 0 To lastRow
            ' Pumps pending UI messages so the window keeps repainting during long loops.
            ProcessPendingEvents()
            ' Column 0 of every row is cleared before the confirmation prompt, so it stays cleared
            ' even if the user cancels.
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGrid(Me)), rowIndex)), 0), "")
        Next

        TrySetFocus(Me)
        confirmDialog = New PromptForm(DecryptString(48056), DecryptString(16034))
        confirmed = ShowFormDialog(confirmDialog) = DialogResult.OK
        If Not confirmed Then
            Exit Sub
        End If

        SetStatusValue(GetStatusBar(Me), 0L)
        SetStatusText(GetStatusBar(Me), DecryptString(48092))
        ReleaseDocumentItem(GetStatusBar(Me))
        SetStatusVisible(GetStatusBar(Me), True)
        asked = False
        overwrite = False

        lastIndex = GetGridRowCount(GetDataGrid(Me)) - 1
        For index = 0 To lastIndex
            ProcessPendingEvents()
            record = New DefaultValues()
            ' Each cell is read on its own. An unreadable caption or description becomes "" and an
            ' unreadable scale becomes 0.0, so one bad cell does not abort the row or the loop.
            Try
                record.Caption = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGrid(Me)), index)), 1)))
            Catch ex As Exception
                record.Caption = ""
            End Try
            Try
                record.Description = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGrid(Me)), index)), 2)))
            Catch ex As Exception
                record.Description = ""
            End Try
            Try
                record.Scale = ParseValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGrid(Me)), index)), 3)))
            Catch ex As Exception
                record.Scale = 0.0
            End Try

            SetStatusText(GetStatusBar(Me), ConcatStringArray(New String() {DecryptString(48116), record.Caption, DecryptString(4334), record.Description, DecryptString(4334), DoubleToText(record.Scale)}))

            ' Rows with an empty caption are skipped entirely and never trigger the overwrite
            ' prompt.
            confirmed = Not (CompareStrings(record.Caption, "", False) = 0)
            If confirmed Then
                ' The overwrite prompt is considered only for the first row with a non-empty
                ' caption. If that caption fails IsValidEntry, no prompt is shown and overwrite
                ' stays False for every row.
                proceed = Not asked
                If proceed Then
                    result = IsValidEntry(record.Caption)
                    If result Then
                        overwriteDialog = New PromptForm(DecryptString(48136), DecryptString(16034))
                        result = ShowFormDialog(overwriteDialog) = DialogResult.OK
                        If result Then
                            overwrite = True
                        Else
                            overwrite = False
                        End If
                    End If
                    asked = True
                End If

                result = MatchesValue(record.Caption, record.Description)
                If result Then
                    ' Rows that already match are rewritten only when the user agreed to
                    ' overwrite. Rows that do not match are always added.
                    proceed = overwrite
                    If proceed Then
                        IsPositiveValue(record)
                    End If
                Else
                    IsEmptyValue(record)
                End If
            End If
        Next

        SetStatusVisible(GetStatusBar(Me), False)
        SetWorkerReportsProgress(BuildRowSource(Me), True)
        SetWorkerSupportsCancellation(BuildRowSource(Me), True)
        result = Not IsWorkerBusy(BuildRowSource(Me))
        If result Then
            StartWorker(BuildRowSource(Me))
        End If
        message = New DraggableForm(DecryptString(48168), DecryptString(3332))
        ShowFormDialog(message)
    End Sub

    Private Sub HandleMenuAction1(ByVal sender As Object, ByVal e As EventArgs)
        ' Sends the keystroke sequence to whichever control currently has focus.
        SendKeysText(DecryptString(23744))
    End Sub

    Private Sub HandleMenuAction2(ByVal sender As Object, ByVal e As EventArgs)
        SendKeysText(DecryptString(23752))
    End Sub

    Private Sub HandleMenuAction3(ByVal sender As Object, ByVal e As EventArgs)
        SendKeysText(DecryptString(23760))
    End Sub

    Private Sub HandleMenuAction4(ByVal sender As Object, ByVal e As EventArgs)
        SendKeysText(DecryptString(23768))
    End Sub

    Private Sub HandleMenuAction5(ByVal sender As Object, ByVal e As EventArgs)
        SendKeysText(DecryptString(23776))
    End Sub

    Friend Shared Sub InitializeApplication()
        Startup2.Bootstrapper.Initialize()
    End Sub

    Friend Shared Function AlwaysTrue() As Boolean
        Return True
    End Function

    Friend Shared Function AlwaysFalse() As Boolean
        Return False
    End Function

    Friend Shared Sub AddFormClosingHandler(ByVal target As Object, ByVal handler As Object)
        ' handler must be a FormClosingEventHandler and target a Form, or the casts throw
        ' InvalidCastException.
        AddHandler DirectCast(target, Form).FormClosing, DirectCast(handler, FormClosingEventHandler)
    End Sub

    Friend Shared Sub AddLoadHandler(ByVal target As Object, ByVal handler As Object)
        AddHandler DirectCast(target, Form).Load, DirectCast(handler, EventHandler)
    End Sub

    Friend Shared Sub ReleaseResource(ByVal target As Object)
        PruneDeadReferences(target)
    End Sub

    Friend Shared Sub ResetState(ByVal target As Object)
        ' Calling this on an already initialized form creates its controls again.
        DirectCast(target, MainForm).InitializeComponent()
    End Sub

    Friend Shared Function GetWeakReferenceCount(ByVal list As Object) As Integer
        Return DirectCast(list, List(Of WeakReference)).Count
    End Function

    Friend Shared Function GetWeakReferenceCapacity(ByVal list As Object) As Integer
        Return DirectCast(list, List(Of WeakReference)).Capacity
    End Function

    Friend Shared Function IsWeakReferenceAlive(ByVal reference As Object) As Boolean
        Return DirectCast(reference, WeakReference).IsAlive
    End Function

    Friend Shared Sub RemoveWeakReferenceRange(ByVal list As Object, ByVal index As Integer, ByVal count As Integer)
        ' index and count must describe a range inside the list, or RemoveRange throws.
        DirectCast(list, List(Of WeakReference)).RemoveRange(index, count)
    End Sub

    Friend Shared Sub SetWeakReferenceCapacity(ByVal list As Object, ByVal capacity As Integer)
        ' Setting Capacity below the current Count throws ArgumentOutOfRangeException.
        DirectCast(list, List(Of WeakReference)).Capacity = capacity
    End Sub

    Friend Shared Function GetBoxedValue(ByVal value As Object) As Object
        Return value
    End Function

    Friend Shared Sub ExitMonitor(ByVal lockObject As Object)
        ' Must be called on the thread that entered the monitor on lockObject. Otherwise
        ' Monitor.Exit throws SynchronizationLockException.
        System.Threading.Monitor.Exit(lockObject)
    End Sub

    Friend Shared Sub DisposeObject(ByVal target As Object)
        DirectCast(target, IDisposable).Dispose()
    End Sub

    Friend Shared Sub DisposeForm(ByVal target As Object, ByVal disposing As Boolean)
        DirectCast(target, MainForm).Dispose(disposing)
    End Sub

    Friend Shared Function ResolveType(ByVal handle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(handle)
    End Function

    Friend Shared Sub AssignLabel4(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Label4 = DirectCast(control, Label)
    End Sub

    Friend Shared Sub AssignPanel2(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Panel2 = DirectCast(control, Panel)
    End Sub

    Friend Shared Sub AssignButton7(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Button7 = DirectCast(control, Button)
    End Sub

    Friend Shared Sub AssignButton6(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Button6 = DirectCast(control, Button)
    End Sub

    Friend Shared Sub AssignButton1(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Button1 = DirectCast(control, Button)
    End Sub

    Friend Shared Sub AssignTextBox5(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).TextBox5 = DirectCast(control, TextBox)
    End Sub

    Friend Shared Sub AssignLabel1(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).Label1 = DirectCast(control, Label)
    End Sub

    Friend Shared Sub AssignTextBox1(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).TextBox1 = DirectCast(control, TextBox)
    End Sub

    Friend Shared Sub AssignContextMenu(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).SetContextMenuStrip(DirectCast(control, ContextMenuStrip))
    End Sub

    Friend Shared Sub AssignCutMenuItem(ByVal target As Object, ByVal control As Object)
        DirectCast(target, MainForm).剪切ToolStripMenuItem1 = DirectCast(control, ToolStripMenuItem)
    End Sub
End Class
End Namespace
