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
    ''' Copies the first-column text of the current row to the clipboard. With no current cell or an
    ''' unreadable value the text becomes empty, and the clipboard is left untouched.
    ''' </summary>
    Private Sub ReadFirstRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim cellText As String
        Dim hasText As Boolean
        Dim state As TimingState
        Dim rowIndex As Long

        rowIndex = -1L
        state = New TimingState()
        Try
            ' If this lookup throws, the catch sets cellText to "" and rowIndex is not used.
            rowIndex = GetCellRowIndex(GetGridCurrentCell(GetDataGridView1(Me)))
            cellText = CStr(ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 0))))
        Catch ex As Exception
            cellText = ""
        End Try
        hasText = cellText <> ""
        If Not hasText Then Exit Sub
        SetClipboardText(cellText)

    End Sub

    ''' <summary>
    ''' Deletes the current row from the grid behind three gates: CheckKkConditionO must be False,
    ''' the user must confirm, and CheckKkConditionN must return True.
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

        ' This check runs before the confirmation prompt, so a blocked row never shows the prompt.
        confirmed = CheckKkConditionO(cellText)
        If confirmed Then
            blockedMessage = New DraggableForm(CStr(LookUpResource(25568)), CStr(LookUpResource(3332)))
            ShowFormDialog(blockedMessage)
            Exit Sub
        End If

        ' The prompt text is resource 25550 followed by the row's first-column text.
        prompt = New PromptForm(CStr(ConcatStrings(LookUpResource(25550), cellText)), CStr(LookUpResource(16034)))
        confirmed = ShowFormDialog(prompt) = DialogResult.OK
        If Not confirmed Then Exit Sub

        ' The grid row is removed only when this returns True. Otherwise the grid is unchanged and
        ' the failure message is shown.
        hasText = CheckKkConditionN(cellText)
        If hasText Then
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
    ''' Opens DataEntryForm for the current row and writes the edited record back to that row when
    ''' the checks pass.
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
            ' If the row lookup or the conversion throws, record stays an empty TimingState, so
            ' the caption check below exits.
            record = CType(ApplyMainFormLong(Me, rowIndex), TimingState)
        Catch ex As Exception
        End Try
        ' In Visual Basic, a Nothing string compares equal to "", so a null caption also exits
        ' here.
        ok = CStr(record.Caption) <> ""
        If Not ok Then Exit Sub

        editor = New DataEntryForm(record)
        ok = ShowFormDialog(editor) = DialogResult.OK
        If Not ok Then Exit Sub

        ' The edited values are taken from Application2.AppState.EditedRecord, not from the editor
        ' instance.
        record = CType(Application2.AppState.EditedRecord, TimingState)
        ' If this returns True, nothing is written back and the row keeps its old values.
        ok = CheckKkConditionO(record.Caption)
        If ok Then
            duplicateMessage = New DraggableForm(CStr(LookUpResource(27734)), CStr(LookUpResource(3332)))
            FocusControl(Me)
            ShowFormDialog(duplicateMessage)
            Exit Sub
        End If

        ' The row at rowIndex is overwritten only when this returns True.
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
    ''' Builds a TimingState from the 25 cells of one row, in column order 0 to 24. WriteRecord uses
    ''' the same order, so a column move must change both methods.
    ''' </summary>
    Private Function ReadRecord(ByVal rowIndex As Long) As TimingState

        Dim record As TimingState

        record = New TimingState()

        ' Each cell is read in its own Try, so one bad or missing cell does not stop the others.
        ' For an out-of-range rowIndex every field falls back to its default.
        Try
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
            ' Columns 2 and 3 are numeric and fall back to 0.0 when the cell cannot be converted.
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
            ' Columns 9, 10, 19 and 22 hold dates. On failure they get the current time, not an
            ' empty value, so a bad cell reads back as "now".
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
    ''' Writes the 25 fields back to the row in the same column order as ReadRecord.
    ''' </summary>
    Private Sub WriteRecord(ByVal record As TimingState, ByVal rowIndex As Long)

        Try
            ' The fallback write in each Catch sits outside any Try. If the cell lookup itself
            ' fails, such as with an out-of-range rowIndex, the fallback throws again and the
            ' exception leaves this method.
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
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), CInt(rowIndex))), 2), record.ScoreOne)
        Catch ex As Exception
            ' Numeric columns fall back to 0 and date columns to the current time, matching
            ' ReadRecord's defaults.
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
    ''' Recalculates ScoreTwo and sets Prefix for every grid row, updating a progress display as it
    ''' goes. An empty grid returns at once, without showing progress or touching _isDirty.
    ''' </summary>
    Private Sub ProcessAllRecords(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim index As Integer
        Dim record As TimingState
        Dim statusText As String
        Dim stopMessage As DraggableForm
        Dim check As Boolean
        Dim isZero As Boolean

        check = GetGridRowCount(GetDataGridView1(Me)) > 0
        If Not check Then Exit Sub

        ApplyMainFormPending(Me)
        ApplyProgressValue(GetMyProgress1(Me), 1L)
        ApplyProgressText1(GetMyProgress1(Me), LookUpResource(27766))
        RunOuAction(GetMyProgress1(Me))
        SetControlVisible(GetMyProgress1(Me), True)
        ' Set before the loop so the per-row check passes. Any code that clears it between rows
        ' ends the run.
        _isDirty = True

        ' The upper bound is evaluated once, when the loop starts. Rows added or removed during
        ' the loop do not change how many indexes are visited.
        For index = 0 To GetGridRowCount(GetDataGridView1(Me)) - 1
            ' Pending UI events run here on every row. This is what lets another handler clear
            ' _isDirty while the loop is running.
            ProcessPendingEvents()

            ' The check fires once, before processing the row at index 50. On a stop, only indexes
            ' 0 to 49 have been processed; with 120 rows, 50 are updated and 70 are left as they
            ' were.
            check = index = 50
            If check Then
                statusText = ""
                Application2.AppState.GetState(statusText)
                ' Only this status value triggers the stop. Any other status lets the loop run to
                ' the end.
                check = statusText = CStr(LookUpResource(4606))
                If check Then
                    FocusControl(Me)
                    stopMessage = New DraggableForm(CStr(LookUpResource(27782)), CStr(LookUpResource(3332)))
                    ShowFormDialog(stopMessage)
                    ' Exit For still falls through to the normal cleanup: _isDirty is reset,
                    ' progress is hidden and ApplyMainFormQ runs.
                    Exit For
                End If
            End If

            ' When a stop is requested, the loop hides the progress and calls ApplyMainFormQ, as
            ' on a normal finish. _isDirty is already False here.
            check = Not _isDirty
            If check Then
                SetControlVisible(GetMyProgress1(Me), False)
                ApplyMainFormQ(Me)
                Exit Sub
            End If

            record = New TimingState()
            record = CType(ApplyMainFormLong(Me, index), TimingState)
            ' The range runs from the current index to the last index. For example, index 4 of 10
            ' rows gives 4 and 9.
            SetOuRange(GetMyProgress1(Me), index, GetGridRowCount(GetDataGridView1(Me)) - 1)
            ' The displayed position is one-based: index 4 of 10 rows shows 5 and 10.
            ApplyProgressText2(GetMyProgress1(Me), ConcatStringArray(New String() {CStr(LookUpResource(27814)), CStr(record.Caption), CStr(LookUpResource(26670)), CStr(IntToText(index + 1)), CStr(LookUpResource(26686)), CStr(IntToText(GetGridRowCount(GetDataGridView1(Me))))}))

            ' With RadioButton4 checked, only rows whose ScoreTwo is exactly 0.0 are recalculated
            ' and written. All other rows are skipped untouched.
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
                ' Without RadioButton4, every row is recalculated and written back, replacing any
                ' existing ScoreTwo and Prefix.
                record.ScoreTwo = ReadKkNumber(record)
                record.Prefix = LookUpResource(27828)
                CheckKkConditionQ(record)
                ApplyMainFormRecord(Me, record, index)
            End If
        Next

        ' Reached after a full pass or the 50-row stop, but not after a stop request, which has
        ' already returned.
        _isDirty = False
        SetControlVisible(GetMyProgress1(Me), False)
        ApplyMainFormQ(Me)

    End Sub

End Class
End Namespace
