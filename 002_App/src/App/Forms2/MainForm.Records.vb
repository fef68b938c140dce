' Moves records between the detail grid and the data layer, and holds the grid, dialog, progress
' and worker event handlers of the main form. ReadRecord turns one grid row into a TimingState and
' WriteRecord writes one back. The copy, delete and edit handlers reach them through
' ApplyMainFormLong and ApplyMainFormRecord, ask DbQueries whether to proceed, and report through
' modal DraggableForm messages whose texts come from LookUpResource. ProcessAllRecords
' recalculates ScoreTwo row by row while SearchPanel is disabled and the progress indicator is
' shown. SearchWorker loads keys in the background and then rebuilds the grid on completion; most
' of the shared functions at the end are one-line wrappers over grid, control and worker members.
Imports System.Math
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Management
Imports MySql.Data.MySqlClient
Imports UPDataStructure
Imports System.Web
Imports System.Web.UI
Imports App.Models
Imports App.Dialogs
Imports App.Dialogs3
Imports App.Editing
Namespace App.Forms2
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the first-column text of the current row to the clipboard. An empty cell, a null cell
    ''' or a failed lookup leaves the clipboard unchanged.
    ''' </summary>
    Private Sub ReadFirstRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim cellText As String
        Dim hasText As Boolean
        Dim state As TimingState
        Dim rowIndex As Long

        rowIndex = -1L
        state = New TimingState()
        Try
            ' With no current cell the chain throws, and the catch turns that into an empty
            ' string.
            rowIndex = GetCellRowIndex(GetGridCurrentCell(GetDataGridView1(Me)))
            cellText = CStr(ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 0))))
        Catch ex As Exception
            cellText = ""
        End Try
        ' VB string comparison treats Nothing as equal to "", so a cell whose CStr result is
        ' Nothing also counts as having no text.
        hasText = cellText <> ""
        If Not hasText Then Exit Sub
        SetClipboardText(cellText)

    End Sub

    ''' <summary>
    ''' Deletes the current row after confirmation, keyed by its first-column text. The order is:
    ''' read the key, let HasRecord veto it, ask the user, then call CheckRowExists. The grid row is
    ''' removed only when that last call returns True, so a False result leaves the grid as it was
    ''' and shows resource 25614.
    ''' </summary>
    Private Sub EditRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim cellText As String
        Dim rowIndex As Long
        Dim hasText As Boolean
        Dim confirmed As Boolean
        Dim blockedMessage As DraggableForm
        Dim prompt As PromptForm
        Dim doneMessage As DraggableForm
        Dim failedMessage As DraggableForm

        rowIndex = -1L
        Try
            rowIndex = GetCellRowIndex(GetGridCurrentCell(GetDataGridView1(Me)))
            cellText = CStr(ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 0))))
        Catch ex As Exception
            cellText = ""
        End Try
        hasText = cellText <> ""
        If Not hasText Then Exit Sub

        ' A True result from HasRecord blocks the deletion with resource 25568 before the user is
        ' even asked. Every message in this file passes resource 3332 as its second argument.
        confirmed = CheckKkConditionO(cellText)
        If confirmed Then
            blockedMessage = New DraggableForm(CStr(LookUpResource(25568)), CStr(LookUpResource(3332)))
            ShowFormDialog(blockedMessage)
            Exit Sub
        End If

        ' The prompt text is resource 25550 with the key appended, so a key of "A17" is shown
        ' directly after that resource text.
        prompt = New PromptForm(CStr(ConcatStrings(LookUpResource(25550), cellText)), CStr(LookUpResource(16034)))
        confirmed = ShowFormDialog(prompt) = DialogResult.OK
        If Not confirmed Then Exit Sub

        ' hasText is reused here to hold the data-layer result, not the presence of text.
        hasText = CheckKkConditionN(cellText)
        If hasText Then
            ' rowIndex is still the index read at the start, so the row removed is the one the key
            ' came from. This holds as long as the dialogs have not changed the grid.
            RemoveGridRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))
            doneMessage = New DraggableForm(CStr(LookUpResource(25600)), CStr(LookUpResource(3332)))
            ShowFormDialog(doneMessage)
        Else
            failedMessage = New DraggableForm(CStr(LookUpResource(25614)), CStr(LookUpResource(3332)))
            FocusControl(Me)
            ShowFormDialog(failedMessage)
        End If

    End Sub

    ''' <summary>
    ''' Edits the current row in a DataEntryForm and saves it. The record is read from the row, the
    ''' dialog must return OK, and the edited copy is then taken from
    ''' Application2.AppState.EditedRecord rather than from the form. That copy goes through the
    ''' HasRecord check and then SetRecordParameters, and it is written back into the same row only
    ''' when that call returns True.
    ''' </summary>
    Private Sub ShowRecordDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim record As TimingState
        Dim rowIndex As Long
        Dim editor As DataEntryForm
        Dim duplicateMessage As DraggableForm
        Dim savedMessage As DraggableForm
        Dim failedMessage As DraggableForm
        Dim ok As Boolean

        rowIndex = -1L
        record = New TimingState()
        Try
            rowIndex = GetCellRowIndex(GetGridCurrentCell(GetDataGridView1(Me)))
            ' ReadRecord swallows its own cell errors, so an exception here comes from finding the
            ' current cell. In that case the TimingState created above is kept.
            record = CType(ApplyMainFormLong(Me, rowIndex), TimingState)
        Catch ex As Exception
        End Try
        ' A row with an empty first column ends the handler before any dialog opens.
        ok = CStr(record.Caption) <> ""
        If Not ok Then Exit Sub

        editor = New DataEntryForm(record)
        ok = ShowFormDialog(editor) = DialogResult.OK
        If Not ok Then Exit Sub

        ' DataEntryForm itself is not read for results, so it has to leave its result in
        ' AppState.EditedRecord before closing with OK.
        record = CType(Application2.AppState.EditedRecord, TimingState)
        ' The edited Caption goes through the same HasRecord check that EditRecord uses. A True
        ' result shows resource 27734, and neither the database nor the grid is updated.
        ok = CheckKkConditionO(record.Caption)
        If ok Then
            duplicateMessage = New DraggableForm(CStr(LookUpResource(27734)), CStr(LookUpResource(3332)))
            FocusControl(Me)
            ShowFormDialog(duplicateMessage)
            Exit Sub
        End If

        ' The grid row is overwritten only after the data layer reports success. On a False result
        ' the row keeps its old values and resource 27688 is shown.
        ok = CheckKkConditionP(record)
        If ok Then
            ApplyMainFormRecord(Me, record, rowIndex)
            savedMessage = New DraggableForm(CStr(LookUpResource(27674)), CStr(LookUpResource(3332)))
            FocusControl(Me)
            ShowFormDialog(savedMessage)
        Else
            failedMessage = New DraggableForm(CStr(LookUpResource(27688)), CStr(LookUpResource(3332)))
            FocusControl(Me)
            ShowFormDialog(failedMessage)
        End If

    End Sub

    ''' <summary>
    ''' Builds a TimingState from row rowIndex using a fixed column map. Columns 0 to 8 are Caption,
    ''' Header, ScoreOne, ScoreTwo, Suffix, Prefix, Tooltip, Subtitle and Footer. Columns 9 to 18
    ''' are FirstCapturedAt, SecondCapturedAt, Placeholder, Hint, Description, Comment, Notes,
    ''' Title, Heading and ResourceValueA. Columns 19 to 24 are ThirdCapturedAt, Summary,
    ''' ResourceValueB, FourthCapturedAt, Tag and Remark. WriteRecord uses the same indices, so the
    ''' two methods must change together.
    ''' </summary>
    Private Function ReadRecord(ByVal rowIndex As Long) As TimingState

        Dim record As TimingState

        record = New TimingState()

        ' Each field has its own Try, so one bad cell only defaults that field. Text fields fall
        ' back to "", the two scores to 0.0 and the dates to the current time. An invalid
        ' rowIndex, such as -1, makes every lookup throw and returns a record made entirely of
        ' defaults.
        Try
            ' CStr throws on a DBNull cell value, and the catch then turns it into "".
            record.Caption = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 0)))
        Catch ex As Exception
            record.Caption = ""
        End Try

        Try
            record.Header = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 1)))
        Catch ex As Exception
            record.Header = ""
        End Try

        Try
            ' Val reads the leading number of the text and ignores the rest. "12.5kg" gives 12.5
            ' and "abc" gives 0, neither of which throws. "1,5" gives 1, because Val stops at the
            ' comma.
            record.ScoreOne = ParseLegacyNumber(ToNumberText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 2))))
        Catch ex As Exception
            record.ScoreOne = 0.0
        End Try

        Try
            record.ScoreTwo = ParseLegacyNumber(ToNumberText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 3))))
        Catch ex As Exception
            record.ScoreTwo = 0.0
        End Try

        Try
            record.Suffix = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 4)))
        Catch ex As Exception
            record.Suffix = ""
        End Try

        Try
            record.Prefix = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 5)))
        Catch ex As Exception
            record.Prefix = ""
        End Try

        Try
            record.Tooltip = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 6)))
        Catch ex As Exception
            record.Tooltip = ""
        End Try

        Try
            record.Subtitle = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 7)))
        Catch ex As Exception
            record.Subtitle = ""
        End Try

        Try
            record.Footer = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 8)))
        Catch ex As Exception
            record.Footer = ""
        End Try

        Try
            ' CDate throws on text that is not a date, and the field then becomes the current time
            ' instead of an empty value.
            record.FirstCapturedAt = ToDateValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 9)))
        Catch ex As Exception
            record.FirstCapturedAt = GetCurrentTime()
        End Try

        Try
            record.SecondCapturedAt = ToDateValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 10)))
        Catch ex As Exception
            record.SecondCapturedAt = GetCurrentTime()
        End Try

        Try
            record.Placeholder = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 11)))
        Catch ex As Exception
            record.Placeholder = ""
        End Try

        Try
            record.Hint = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 12)))
        Catch ex As Exception
            record.Hint = ""
        End Try

        Try
            record.Description = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 13)))
        Catch ex As Exception
            record.Description = ""
        End Try

        Try
            record.Comment = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 14)))
        Catch ex As Exception
            record.Comment = ""
        End Try

        Try
            record.Notes = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 15)))
        Catch ex As Exception
            record.Notes = ""
        End Try

        Try
            record.Title = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 16)))
        Catch ex As Exception
            record.Title = ""
        End Try

        Try
            record.Heading = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 17)))
        Catch ex As Exception
            record.Heading = ""
        End Try

        Try
            record.ResourceValueA = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 18)))
        Catch ex As Exception
            record.ResourceValueA = ""
        End Try

        Try
            record.ThirdCapturedAt = ToDateValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 19)))
        Catch ex As Exception
            record.ThirdCapturedAt = GetCurrentTime()
        End Try

        Try
            record.Summary = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 20)))
        Catch ex As Exception
            record.Summary = ""
        End Try

        Try
            record.ResourceValueB = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 21)))
        Catch ex As Exception
            record.ResourceValueB = ""
        End Try

        Try
            record.FourthCapturedAt = ToDateValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 22)))
        Catch ex As Exception
            record.FourthCapturedAt = GetCurrentTime()
        End Try

        Try
            record.Tag = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 23)))
        Catch ex As Exception
            record.Tag = ""
        End Try

        Try
            record.Remark = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 24)))
        Catch ex As Exception
            record.Remark = ""
        End Try

        Return record

    End Function

    ''' <summary>
    ''' Writes every field of record into row rowIndex, using the column map in ReadRecord. Each
    ''' catch writes a default into the same cell by repeating the lookup. If the row lookup itself
    ''' was what failed, the catch throws again and the exception leaves WriteRecord, so callers
    ''' must pass an existing row.
    ''' </summary>
    Private Sub WriteRecord(ByVal record As TimingState, ByVal rowIndex As Long)

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 0), record.Caption)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 0), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 1), record.Header)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 1), "")
        End Try

        Try
            ' The scores are stored as numbers, not text, and ReadRecord reads them back through
            ' CStr and Val. The fallback here is the integer 0.
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 2), record.ScoreOne)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 2), 0)
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 3), record.ScoreTwo)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 3), 0)
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 4), record.Suffix)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 4), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 5), record.Prefix)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 5), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 6), record.Tooltip)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 6), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 7), record.Subtitle)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 7), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 8), record.Footer)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 8), "")
        End Try

        Try
            ' Dates are stored as Date values, which ReadRecord's CDate accepts directly. The
            ' fallback stamps the current time into the cell.
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 9), record.FirstCapturedAt)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 9), GetCurrentTime())
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 10), record.SecondCapturedAt)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 10), GetCurrentTime())
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 11), record.Placeholder)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 11), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 12), record.Hint)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 12), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 13), record.Description)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 13), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 14), record.Comment)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 14), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 15), record.Notes)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 15), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 16), record.Title)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 16), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 17), record.Heading)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 17), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 18), record.ResourceValueA)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 18), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 19), record.ThirdCapturedAt)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 19), GetCurrentTime())
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 20), record.Summary)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 20), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 21), record.ResourceValueB)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 21), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 22), record.FourthCapturedAt)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 22), GetCurrentTime())
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 23), record.Tag)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 23), "")
        End Try

        Try
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 24), record.Remark)
        Catch ex As Exception
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 24), "")
        End Try

    End Sub

    ''' <summary>
    ''' Recalculates ScoreTwo for every grid row, or, when ByStatusRadio is checked, only for rows
    ''' whose ScoreTwo is 0. Each updated row gets ComputeAmount's result, Prefix is set to resource
    ''' 27828, the record is passed to SetRecordParameters and the row is rewritten. The return
    ''' value of SetRecordParameters is ignored, so the row is rewritten even when that call fails.
    ''' SearchPanel stays disabled until one of the exit paths enables it again.
    ''' </summary>
    Private Sub ProcessAllRecords(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim index As Integer
        Dim record As TimingState
        Dim statusText As String
        Dim stopMessage As DraggableForm
        Dim check As Boolean
        Dim isZero As Boolean

        ' An empty grid returns here, before the panel is disabled, so there is nothing to
        ' restore.
        check = GetGridRowCount(GetDataGridView1(Me)) > 0
        If Not check Then Exit Sub

        ' Setup order: disable the panel, seed the progress value and caption, bind the indicator
        ' to its form with InitProgress, then show it.
        ApplyMainFormPending(Me)
        ApplyProgressValue(GetMyProgress1(Me), 1L)
        ApplyProgressText1(GetMyProgress1(Me), LookUpResource(27766))
        RunOuAction(GetMyProgress1(Me))
        SetControlVisible(GetMyProgress1(Me), True)
        ' _isDirty marks a run in progress. The loop checks it after each DoEvents, so code that
        ' clears it during the run stops the loop at the next row.
        _isDirty = True

        ' VB evaluates the For bounds once, so the last index is fixed at the row count when the
        ' loop starts.
        For index = 0 To GetGridRowCount(GetDataGridView1(Me)) - 1
            ' DoEvents lets the form repaint and run other handlers between rows. Those handlers
            ' can reenter this form, including the one that clears _isDirty.
            ProcessPendingEvents()

            ' The state check runs once, at the 51st row. A grid with 50 rows or fewer never
            ' reaches it. If the AppState text equals resource 4606, resource 27782 is shown and
            ' the loop breaks to the shared cleanup below.
            check = index = 50
            If check Then
                statusText = ""
                Application2.AppState.GetState(statusText)
                check = statusText = CStr(LookUpResource(4606))
                If check Then
                    FocusControl(Me)
                    stopMessage = New DraggableForm(CStr(LookUpResource(27782)), CStr(LookUpResource(3332)))
                    ShowFormDialog(stopMessage)
                    Exit For
                End If
            End If

            ' The early stop hides the progress and re-enables the panel itself. _isDirty is
            ' already False, so it returns without going through the cleanup after the loop.
            check = Not _isDirty
            If check Then
                SetControlVisible(GetMyProgress1(Me), False)
                ApplyMainFormQ(Me)
                Exit Sub
            End If

            record = New TimingState()
            record = CType(ApplyMainFormLong(Me, index), TimingState)
            ' The range is 0 based. With 10 rows it runs from 0 of 9 to 9 of 9.
            SetOuRange(GetMyProgress1(Me), index, GetGridRowCount(GetDataGridView1(Me)) - 1)
            ' For the third of 10 rows, the label is resource 27814, the Caption, resource 26670,
            ' "3", resource 26686 and then "10". The number 3 comes from index + 1.
            ApplyProgressText2(GetMyProgress1(Me), ConcatStringArray(New String() {CStr(LookUpResource(27814)), CStr(record.Caption), CStr(LookUpResource(26670)), CStr(IntToText(index + 1)), CStr(LookUpResource(26686)), CStr(IntToText(GetGridRowCount(GetDataGridView1(Me))))}))

            ' The checked radio button limits the run to rows with no ScoreTwo yet. Otherwise
            ' every row is recalculated, and existing values are overwritten.
            check = GetRadioButtonChecked(GetRadioButton4(Me))
            If check Then
                isZero = record.ScoreTwo = 0.0
                If isZero Then
                    record.ScoreTwo = ReadKkNumber(record)
                    record.Prefix = LookUpResource(27828)
                    CheckKkConditionQ(record)
                    ApplyMainFormRecord(Me, record, index)
                End If
            Else
                record.ScoreTwo = ReadKkNumber(record)
                record.Prefix = LookUpResource(27828)
                CheckKkConditionQ(record)
                ApplyMainFormRecord(Me, record, index)
            End If
        Next

        ' Both normal completion and the Exit For at row 51 end here: the run flag is cleared, the
        ' indicator hidden and the panel enabled again.
        _isDirty = False
        SetControlVisible(GetMyProgress1(Me), False)
        ApplyMainFormQ(Me)

    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it only calls the data layer and stores results in fields; the
    ''' grid is not touched here. _isLoaded selects which query runs. Either way the Boolean result
    ''' goes into _isPending, which the completion handler checks before it reads _pendingState.
    ''' </summary>
    Private Sub SearchWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        If _isLoaded Then
            _isPending = DataAccess.DbQueries.ExecuteQueryAndFill(_lastResult, _pendingState, _cachedItems, _cachedSelection)
        Else
            _isPending = DataAccess.DbQueries.ReadRowsIntoArray(_pendingState, _cachedItems, _cachedSelection)
        End If
    End Sub

    ''' <summary>
    ''' Runs once the background work is finished, on the thread that started the worker. The
    ''' indicator is hidden and the panel enabled before the error check, so the form is usable
    ''' again on every path.
    ''' </summary>
    Private Sub SearchWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        _progressIndicator.Visible = False
        ApplyMainFormQ(Me)
        ' A failed query shows the exception message and keeps the existing rows, because the
        ' Clear comes after this check.
        If e.Error IsNot Nothing Then
            ShowFormDialog(New DraggableForm(e.Error.Message, CStr(LookUpResource(3332))))
            Exit Sub
        End If
        ' After the grid is cleared, a False _isPending leaves it empty. When _isPending is True,
        ' _pendingState must hold a String array of keys, or the cast throws.
        GetGridRows(GetDataGridView1(Me)).Clear()
        If Not _isPending Then Exit Sub
        For Each number As String In CType(_pendingState, String())
            ' Rows.Add returns the index of the new empty row, and WriteRecord fills it with the
            ' record loaded for that key. The grid therefore follows the order of the keys.
            WriteRecord(DataAccess.DbQueries.LoadRecordData(number), GetGridRows(GetDataGridView1(Me)).Add())
        Next
    End Sub

    Friend Shared Function GetCellRowIndex(ByVal cell As DataGridViewCell) As Integer
        Return cell.RowIndex
    End Function
    Friend Shared Function GetGridCurrentCell(ByVal grid As DataGridView) As DataGridViewCell
        Return grid.CurrentCell
    End Function
    ''' <summary>
    ''' Every grid access in this file goes through this function, so DetailGrid is the only grid
    ''' these handlers use.
    ''' </summary>
    Friend Shared Function GetDataGridView1(ByVal form As MainForm) As DataGridView
        Return form.DetailGrid
    End Function
    ''' <summary>
    ''' CStr returns Nothing for a Nothing value and throws for DBNull. ReadRecord's catches turn
    ''' the DBNull case into "".
    ''' </summary>
    Friend Shared Function ToStringValue(ByVal value As Object) As String
        Return CStr(value)
    End Function
    Friend Shared Function GetCellValue(ByVal cell As DataGridViewCell) As Object
        Return cell.Value
    End Function
    Friend Shared Function GetCellAt(ByVal cells As DataGridViewCellCollection, ByVal index As Integer) As DataGridViewCell
        Return cells(index)
    End Function
    Friend Shared Function GetRowCells(ByVal row As DataGridViewRow) As DataGridViewCellCollection
        Return row.Cells
    End Function
    Friend Shared Function GetRowAt(ByVal rows As DataGridViewRowCollection, ByVal index As Integer) As DataGridViewRow
        Return rows(index)
    End Function
    Friend Shared Function GetGridRows(ByVal grid As DataGridView) As DataGridViewRowCollection
        Return grid.Rows
    End Function
    Friend Shared Sub SetClipboardText(ByVal text As String)
        Clipboard.SetText(text)
    End Sub
    ''' <summary>
    ''' EditRecord uses this result to block a deletion, and ShowRecordDialog uses it to block
    ''' saving an edited Caption.
    ''' </summary>
    Friend Shared Function CheckKkConditionO(ByVal number As Object) As Boolean
        Return DataAccess.DbQueries.HasRecord(number)
    End Function
    Friend Shared Function CheckKkConditionN(ByVal number As Object) As Boolean
        Return DataAccess.DbQueries.CheckRowExists(number)
    End Function
    ''' <summary>
    ''' Both this function and CheckKkConditionQ call SetRecordParameters. ShowRecordDialog acts on
    ''' this function's result, while ProcessAllRecords ignores the result of CheckKkConditionQ.
    ''' </summary>
    Friend Shared Function CheckKkConditionP(ByVal record As TimingState) As Boolean
        Return DataAccess.DbQueries.SetRecordParameters(record)
    End Function
    Friend Shared Function CheckKkConditionQ(ByVal record As TimingState) As Boolean
        Return DataAccess.DbQueries.SetRecordParameters(record)
    End Function
    Friend Shared Function ReadKkNumber(ByVal record As TimingState) As Double
        Return DataAccess2.DbHelpers.ComputeAmount(record)
    End Function
    Friend Shared Function LookUpResource(ByVal id As Integer) As String
        Return Localization3.ResourceLookup.GetString(id)
    End Function
    Friend Shared Function ShowFormDialog(ByVal form As Form) As DialogResult
        Return form.ShowDialog()
    End Function
    Friend Shared Sub RemoveGridRowAt(ByVal rows As DataGridViewRowCollection, ByVal index As Integer)
        rows.RemoveAt(index)
    End Sub
    Friend Shared Sub FocusControl(ByVal control As System.Windows.Forms.Control)
        control.Focus()
    End Sub
    Friend Shared Function ApplyMainFormLong(ByVal form As MainForm, ByVal rowIndex As Long) As TimingState
        Return form.ReadRecord(rowIndex)
    End Function
    Friend Shared Sub ApplyMainFormRecord(ByVal form As MainForm, ByVal record As TimingState, ByVal rowIndex As Long)
        form.WriteRecord(record, rowIndex)
    End Sub
    ''' <summary>
    ''' Val always parses with a period as the decimal separator, whatever the current culture, and
    ''' returns 0 rather than throwing when there is no leading number.
    ''' </summary>
    Friend Shared Function ParseLegacyNumber(ByVal text As String) As Double
        Return Val(text)
    End Function
    Friend Shared Function ToNumberText(ByVal value As Object) As String
        Return CStr(value)
    End Function
    ''' <summary>
    ''' Unlike ParseLegacyNumber, this conversion throws on text that is not a date, so callers must
    ''' catch.
    ''' </summary>
    Friend Shared Function ToDateValue(ByVal value As Object) As Date
        Return CDate(value)
    End Function
    Friend Shared Function GetCurrentTime() As Date
        Return Now
    End Function
    Friend Shared Sub SetCellValue(ByVal cell As DataGridViewCell, ByVal value As Object)
        cell.Value = value
    End Sub
    Friend Shared Function GetGridRowCount(ByVal grid As DataGridView) As Integer
        Return grid.Rows.Count
    End Function
    ''' <summary>
    ''' Used as a pair with ApplyMainFormQ. The search panel is disabled while rows are being
    ''' processed, and every exit path of ProcessAllRecords enables it again.
    ''' </summary>
    Friend Shared Sub ApplyMainFormPending(ByVal form As MainForm)
        form.SearchPanel.Enabled = False
    End Sub
    Friend Shared Sub ApplyMainFormQ(ByVal form As MainForm)
        form.SearchPanel.Enabled = True
    End Sub
    Friend Shared Sub ApplyProgressValue(ByVal progress As Utilities2.ProgressIndicator, ByVal value As Long)
        progress.Value = value
    End Sub
    ''' <summary>
    ''' The completion handler uses _progressIndicator directly. Both refer to the same indicator.
    ''' </summary>
    Friend Shared Function GetMyProgress1(ByVal form As MainForm) As Utilities2.ProgressIndicator
        Return form._progressIndicator
    End Function
    Friend Shared Sub ApplyProgressText1(ByVal progress As Utilities2.ProgressIndicator, ByVal text As String)
        progress.ProgressText = text
    End Sub
    Friend Shared Sub ApplyProgressText2(ByVal progress As Utilities2.ProgressIndicator, ByVal text As String)
        progress.Text = text
    End Sub
    ''' <summary>
    ''' InitProgress receives the form that contains the indicator. FindForm returns Nothing when
    ''' the indicator is not yet placed on a form, for which SetOuValue can add it to a host first.
    ''' </summary>
    Friend Shared Sub RunOuAction(ByVal progress As Utilities2.ProgressIndicator)
        progress.InitProgress(progress.FindForm())
    End Sub
    Friend Shared Sub SetOuValue(ByVal progress As Utilities2.ProgressIndicator, ByVal host As System.Windows.Forms.Control)
        host.Controls.Add(progress)
    End Sub
    ''' <summary>
    ''' ProcessAllRecords passes the current index and the last index, not the row count.
    ''' </summary>
    Friend Shared Sub SetOuRange(ByVal progress As Utilities2.ProgressIndicator, ByVal current As Long, ByVal total As Long)
        progress.SetRange(current, total)
    End Sub
    Friend Shared Sub SetControlVisible(ByVal control As System.Windows.Forms.Control, ByVal visible As Boolean)
        control.Visible = visible
    End Sub
    ''' <summary>
    ''' DoEvents handles queued window messages on the calling thread, so event handlers can run in
    ''' the middle of the caller's loop.
    ''' </summary>
    Friend Shared Sub ProcessPendingEvents()
        Application.DoEvents()
    End Sub
    Friend Shared Function ConcatStringArray(ByVal parts As String()) As String
        Return String.Concat(parts)
    End Function
    Friend Shared Function ConcatStrings(ByVal first As String, ByVal second As String) As String
        Return first & second
    End Function
    Friend Shared Function IntToText(ByVal value As Integer) As String
        Return CStr(value)
    End Function
    Friend Shared Function GetRadioButtonChecked(ByVal radio As RadioButton) As Boolean
        Return radio.Checked
    End Function
    Friend Shared Function GetRadioButton4(ByVal form As MainForm) As RadioButton
        Return form.ByStatusRadio
    End Function
    ''' <summary>
    ''' My.Forms creates the default instance of that form on first access and returns the same
    ''' instance after that.
    ''' </summary>
    Friend Shared Function GetSharedSource() As Object
        Return My.Forms.快递出账易综合版
    End Function
    ''' <summary>
    ''' The cast throws InvalidCastException when source is not that form type.
    ''' </summary>
    Friend Shared Function GetDeliveryBillingEdition(ByVal source As Object) As App.Ui.快递出账易综合版
        Return CType(source, App.Ui.快递出账易综合版)
    End Function
    ''' <summary>
    ''' Progress and status handlers are added and removed in pairs. Removal only detaches a
    ''' delegate for the same method and target that was added.
    ''' </summary>
    Friend Shared Sub CommitJvRecord(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.ProgressHandler)
        hub.AddProgressHandler(handler)
    End Sub
    Friend Shared Sub ApplyJuRecord(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.StringEventHandler)
        hub.AddStatusHandler(handler)
    End Sub
    Friend Shared Sub PostJvRecord(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.ProgressHandler)
        hub.RemoveProgressHandler(handler)
    End Sub
    Friend Shared Sub PostJuRecord(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.StringEventHandler)
        hub.RemoveStatusHandler(handler)
    End Sub
    ''' <summary>
    ''' Refresh repaints right away, while ResetMainForm's Invalidate only queues a repaint for the
    ''' next paint message.
    ''' </summary>
    Friend Shared Sub RefreshMainForm(ByVal form As MainForm)
        form.Refresh()
    End Sub
    Friend Shared Sub ResetMainForm(ByVal form As MainForm)
        form.Invalidate()
    End Sub
    ''' <summary>
    ''' The same SearchWorker whose DoWork and RunWorkerCompleted handlers appear above.
    ''' </summary>
    Friend Shared Function GetWorker(ByVal form As MainForm) As System.ComponentModel.BackgroundWorker
        Return form.SearchWorker
    End Function
    Friend Shared Sub SetWorkerReportsProgress(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal value As Boolean)
        worker.WorkerReportsProgress = value
    End Sub
    Friend Shared Sub SetWorkerSupportsCancellation(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal value As Boolean)
        worker.WorkerSupportsCancellation = value
    End Sub
    ''' <summary>
    ''' RunWorkerAsync throws InvalidOperationException while the worker is busy, so callers can
    ''' check this first.
    ''' </summary>
    Friend Shared Function GetWorkerIsBusy(ByVal worker As System.ComponentModel.BackgroundWorker) As Boolean
        Return worker.IsBusy
    End Function
    Friend Shared Sub StartWorkerAsync(ByVal worker As System.ComponentModel.BackgroundWorker)
        worker.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Returns the raw text of the keyword box, without trimming.
    ''' </summary>
    Friend Shared Function FetchMainFormData(ByVal form As MainForm) As String
        Return form.KeywordBox.Text
    End Function

End Class
End Namespace
