' Handles user actions on the main form's grid, record list and edit menu. A mouse-down in
' DataGridView1 copies the first six cells of the current row into a new SessionState and passes
' it to ApplyItemData. The import button asks for confirmation about the first selected list item.
' It may then set up and start the form's background worker, and it ends by showing a notice. The
' edit handlers each send one keystroke string from the resource table, and ConfigureAutoComplete
' turns on suggest-append completion for ComboBox2.
Namespace App.Forms6
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub GridCellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The outer Try discards any exception, so a failure while reading the row or inside
        ' ApplyItemData shows no message.
        Try
            Dim i_row As Long
            ' The row comes from the grid's current cell, not from the mouse position in e. A
            ' negative index skips the whole handler.
            i_row = GetCellRowIndex(GetCurrentCell(DataGridView1))
            If i_row >= 0 Then
                Dim objDetail As New App.State.SessionState
                ' Each column is read in its own Try so that one unreadable or unconvertible cell
                ' falls back to 0, 0.0 or an empty string without losing the other fields. For
                ' example, text in column 2 leaves Ratio at 0.0 while Label and Scale still load.
                Try
                    objDetail.Position = ToInt64Value(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(DataGridView1), CInt(i_row))), 0)))
                Catch ex As Exception
                    objDetail.Position = 0L
                End Try
                Try
                    objDetail.Label = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(DataGridView1), CInt(i_row))), 1)))
                Catch ex As Exception
                    objDetail.Label = ""
                End Try
                Try
                    objDetail.Ratio = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(DataGridView1), CInt(i_row))), 2)))
                Catch ex As Exception
                    objDetail.Ratio = 0.0
                End Try
                Try
                    objDetail.Scale = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(DataGridView1), CInt(i_row))), 3)))
                Catch ex As Exception
                    objDetail.Scale = 0.0
                End Try
                Try
                    objDetail.Title = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(DataGridView1), CInt(i_row))), 4)))
                Catch ex As Exception
                    objDetail.Title = ""
                End Try
                Try
                    objDetail.Source = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetRows(DataGridView1), CInt(i_row))), 5)))
                Catch ex As Exception
                    objDetail.Source = ""
                End Try

                ' ApplyItemData receives the object even when every field fell back to its
                ' default.
                Call ApplyItemData(objDetail)

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ImportFileButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim promptDialog As App.Dialogs3.PromptForm
        Dim strfile As String
        Dim doneNotice As App.Dialogs.DraggableForm
        Dim failNotice As App.Dialogs.DraggableForm
        Dim blnProceed As Boolean
        Dim blnCanRun As Boolean

        ' With no item selected, the handler returns before any dialog opens.
        blnProceed = Not (GetSelectedItemCount(GetListViewSelectedItems(GetRecordListView(Me))) = 0)
        If Not blnProceed Then
            Return
        End If
        ' The file name is the text of sub-item 0 of the first selected item.
        strfile = CStr(GetSubItemText(GetSubItemAt(GetListViewItemSubItems(GetSelectedItemAt(GetListViewSelectedItems(GetRecordListView(Me)), 0)), 0)))
        promptDialog = New App.Dialogs3.PromptForm(Localization3.ResourceLookup.GetString(47936) & strfile & Localization3.ResourceLookup.GetString(47950), Localization3.ResourceLookup.GetString(16034))
        ' Only an OK result continues; any other result ends the handler with no notice.
        blnProceed = (ShowFormDialog(promptDialog) = System.Windows.Forms.DialogResult.OK)
        If blnProceed Then
            ' The worker branch runs only when IsEmptyValue reports true for strfile; any other
            ' result shows the fail notice instead.
            blnCanRun = IsEmptyValue(strfile)
            If blnCanRun Then
                ' Progress reporting and cancellation are switched on before the busy check, on
                ' the state reached through GetFormState.
                SetWorkerReportsProgress(GetFormState(Me), True)
                SetWorkerSupportsCancellation(GetFormState(Me), True)
                blnCanRun = Not IsWorkerBusy(GetFormState(Me))
                If blnCanRun Then
                    StartWorker(GetFormState(Me))
                End If
                ' This notice is shown whether or not StartWorker ran, so a busy worker still
                ' produces it.
                doneNotice = New App.Dialogs.DraggableForm(Localization3.ResourceLookup.GetString(47958), Localization3.ResourceLookup.GetString(3332))
                ShowFormDialog(doneNotice)
            Else
                failNotice = New App.Dialogs.DraggableForm(Localization3.ResourceLookup.GetString(47972), Localization3.ResourceLookup.GetString(3332))
                ShowFormDialog(failNotice)
            End If
        End If
    End Sub

    '编辑
    Private Sub CutClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each edit handler passes one keystroke string from the resource table to SendKeystrokes
        ' and names no target control.
        SendKeystrokes(Localization3.ResourceLookup.GetString(23744))
    End Sub

    Private Sub CopyClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeystrokes(Localization3.ResourceLookup.GetString(23752))
    End Sub

    Private Sub PasteClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeystrokes(Localization3.ResourceLookup.GetString(23760))
    End Sub

    Private Sub SelectAllClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeystrokes(Localization3.ResourceLookup.GetString(23768))
    End Sub

    Private Sub DeleteClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeystrokes(Localization3.ResourceLookup.GetString(23776))
    End Sub

    Private Sub ConfigureAutoComplete(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Suggestions are drawn from ComboBox2's own item list, so they change only when its items
        ' change.
        SetAutoCompleteMode(ComboBox2, System.Windows.Forms.AutoCompleteMode.SuggestAppend)
        SetAutoCompleteSource(ComboBox2, System.Windows.Forms.AutoCompleteSource.ListItems)
    End Sub

End Class
End Namespace
