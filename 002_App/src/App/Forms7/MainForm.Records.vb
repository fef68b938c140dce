' Edits grid records, copies them between the grid and TimingState objects, and starts background
' jobs from the form's controls. LoadRecord reads the 25 cells of one grid row into a TimingState,
' and SaveRecord writes one back to the same column positions, so the two must keep the same
' column order. Editing goes through an options dialog whose result is read back from the shared
' AppState, validated, and passed to CheckRange before a message reports the outcome. Two
' background jobs start here: one from a list-view click and one from Enter in TextBox3. The
' completion handler lists the _nameList entries when _canContinue is set, then hides the progress
' control.
Imports App.Models
Imports App.Dialogs

Namespace App.Forms7
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Holds the names listed when the load worker completes. OnLoadWorkerCompleted casts it to
        ''' Object() and indexes it, so it must be such an array whenever _canContinue is True.
        ''' </summary>
        Private _nameList As Object
        ''' <summary>
        ''' Gate read in OnLoadWorkerCompleted. When False, the name list is skipped, but the
        ''' progress control is still hidden.
        ''' </summary>
        Private _canContinue As Boolean
        ''' <summary>
        ''' Set on mouse down from the second column (SubItems(1)) of the selected list item, before
        ''' the status worker is started.
        ''' </summary>
        Private _pendingQuery As Object

        Private Sub OnEditButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim recordIndex As Long = -1
            Dim current As New TimingState()
            Dim edited As New TimingState()
            ' Any failure here, such as no current cell or a lookup that does not cast, is
            ' swallowed. That leaves current as the freshly built TimingState, and the Caption
            ' test below then decides whether the edit goes on.
            Try
                recordIndex = DataGridView1.CurrentCell.RowIndex
                current = CType(GetItemByKey(Me, recordIndex), TimingState)
            Catch ex As Exception
            End Try
            ' An empty Caption ends the edit silently, without any message.
            If current.Caption = "" Then Exit Sub

            Dim editor As New Global.Dialogs.OptionsForm(current)
            If editor.ShowDialog() <> DialogResult.OK Then Exit Sub

            ' The edited values come from the shared AppState.CurrentState, not from the dialog
            ' object, so the dialog must store its result there before returning OK.
            edited = CType(Global.Application2.AppState.CurrentState, TimingState)
            If IsValidEntry(edited.Caption) Then
                ' When Suffix changed, Summary is refreshed from GetCurrentItem before the range
                ' check; otherwise Summary keeps what the dialog produced. Both branches show the
                ' same success and failure messages.
                If edited.Suffix <> current.Suffix Then
                    edited.Summary = GetCurrentItem(Me)
                    If CheckRange(edited) Then
                        ' Every message in this handler passes the same second lookup and differs
                        ' only in the first.
                        Dim okMsg As New DraggableForm(LookupOrderValue(27674), LookupOrderValue(3332))
                        okMsg.ShowDialog()
                    Else
                        Dim failMsg As New DraggableForm(LookupOrderValue(27688), LookupOrderValue(3332))
                        failMsg.ShowDialog()
                    End If
                Else
                    If CheckRange(edited) Then
                        Dim okMsg As New DraggableForm(LookupOrderValue(27674), LookupOrderValue(3332))
                        okMsg.ShowDialog()
                    Else
                        Dim failMsg As New DraggableForm(LookupOrderValue(27688), LookupOrderValue(3332))
                        failMsg.ShowDialog()
                    End If
                End If
            Else
                ' Reached when IsValidEntry rejects the Caption, in which case CheckRange is never
                ' called.
                Dim errMsg As New DraggableForm(LookupOrderValue(66540), LookupOrderValue(3332))
                errMsg.ShowDialog()
            End If
        End Sub

        ''' <summary>
        ''' Builds a TimingState from grid row index, mapping cells 0 to 24 to fields in the fixed
        ''' order that SaveRecord mirrors. Each cell has its own Try, so one unreadable cell falls
        ''' back to a default without affecting the rest: "" for text, 0 for the two scores, and Now
        ''' for the four timestamps. For example, if cell 9 holds text CDate cannot parse,
        ''' FirstCapturedAt becomes the current time while every other field is still read. An index
        ''' outside the grid makes every read fail, giving a record of defaults only.
        ''' </summary>
        Private Function LoadRecord(ByVal index As Long) As TimingState
            Dim record As TimingState
            record = New TimingState()
            Try
                ' The fallback applies only when the row access or conversion throws; any value
                ' that converts without error is kept as converted.
                record.Caption = CStr(DataGridView1.Rows(CInt(index)).Cells(0).Value)
            Catch ex As Exception
                record.Caption = ""
            End Try
            Try
                record.Header = CStr(DataGridView1.Rows(CInt(index)).Cells(1).Value)
            Catch ex As Exception
                record.Header = ""
            End Try
            Try
                record.ScoreOne = CDbl(DataGridView1.Rows(CInt(index)).Cells(2).Value)
            Catch ex As Exception
                record.ScoreOne = 0
            End Try
            Try
                record.ScoreTwo = CDbl(DataGridView1.Rows(CInt(index)).Cells(3).Value)
            Catch ex As Exception
                record.ScoreTwo = 0
            End Try
            Try
                record.Suffix = CStr(DataGridView1.Rows(CInt(index)).Cells(4).Value)
            Catch ex As Exception
                record.Suffix = ""
            End Try
            Try
                record.Prefix = CStr(DataGridView1.Rows(CInt(index)).Cells(5).Value)
            Catch ex As Exception
                record.Prefix = ""
            End Try
            Try
                record.Tooltip = CStr(DataGridView1.Rows(CInt(index)).Cells(6).Value)
            Catch ex As Exception
                record.Tooltip = ""
            End Try
            Try
                record.Subtitle = CStr(DataGridView1.Rows(CInt(index)).Cells(7).Value)
            Catch ex As Exception
                record.Subtitle = ""
            End Try
            Try
                record.Footer = CStr(DataGridView1.Rows(CInt(index)).Cells(8).Value)
            Catch ex As Exception
                record.Footer = ""
            End Try
            Try
                ' Timestamp fallbacks use Now, so a failed read records the time of loading rather
                ' than a fixed value.
                record.FirstCapturedAt = CDate(DataGridView1.Rows(CInt(index)).Cells(9).Value)
            Catch ex As Exception
                record.FirstCapturedAt = Now
            End Try
            Try
                record.SecondCapturedAt = CDate(DataGridView1.Rows(CInt(index)).Cells(10).Value)
            Catch ex As Exception
                record.SecondCapturedAt = Now
            End Try
            Try
                record.Placeholder = CStr(DataGridView1.Rows(CInt(index)).Cells(11).Value)
            Catch ex As Exception
                record.Placeholder = ""
            End Try
            Try
                record.Hint = CStr(DataGridView1.Rows(CInt(index)).Cells(12).Value)
            Catch ex As Exception
                record.Hint = ""
            End Try
            Try
                record.Description = CStr(DataGridView1.Rows(CInt(index)).Cells(13).Value)
            Catch ex As Exception
                record.Description = ""
            End Try
            Try
                record.Comment = CStr(DataGridView1.Rows(CInt(index)).Cells(14).Value)
            Catch ex As Exception
                record.Comment = ""
            End Try
            Try
                record.Notes = CStr(DataGridView1.Rows(CInt(index)).Cells(15).Value)
            Catch ex As Exception
                record.Notes = ""
            End Try
            Try
                record.Title = CStr(DataGridView1.Rows(CInt(index)).Cells(16).Value)
            Catch ex As Exception
                record.Title = ""
            End Try
            Try
                record.Heading = CStr(DataGridView1.Rows(CInt(index)).Cells(17).Value)
            Catch ex As Exception
                record.Heading = ""
            End Try
            Try
                record.ResourceValueA = CStr(DataGridView1.Rows(CInt(index)).Cells(18).Value)
            Catch ex As Exception
                record.ResourceValueA = ""
            End Try
            Try
                record.ThirdCapturedAt = CDate(DataGridView1.Rows(CInt(index)).Cells(19).Value)
            Catch ex As Exception
                record.ThirdCapturedAt = Now
            End Try
            Try
                record.Summary = CStr(DataGridView1.Rows(CInt(index)).Cells(20).Value)
            Catch ex As Exception
                record.Summary = ""
            End Try
            Try
                record.ResourceValueB = CStr(DataGridView1.Rows(CInt(index)).Cells(21).Value)
            Catch ex As Exception
                record.ResourceValueB = ""
            End Try
            Try
                record.FourthCapturedAt = CDate(DataGridView1.Rows(CInt(index)).Cells(22).Value)
            Catch ex As Exception
                record.FourthCapturedAt = Now
            End Try
            Try
                record.Tag = CStr(DataGridView1.Rows(CInt(index)).Cells(23).Value)
            Catch ex As Exception
                record.Tag = ""
            End Try
            Try
                record.Remark = CStr(DataGridView1.Rows(CInt(index)).Cells(24).Value)
            Catch ex As Exception
                record.Remark = ""
            End Try
            Return record
        End Function

        ''' <summary>
        ''' Writes the record back to row index in the column order LoadRecord reads. Each cell is
        ''' set in its own Try, whose Catch writes a default into the same cell. That fallback
        ''' repeats the same row lookup, so an invalid index throws from the first Catch before any
        ''' cell is written, and the exception leaves SaveRecord.
        ''' </summary>
        Private Sub SaveRecord(ByVal record As TimingState, ByVal index As Long)
            Try
                DataGridView1.Rows(CInt(index)).Cells(0).Value = record.Caption
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(0).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(1).Value = record.Header
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(1).Value = ""
            End Try
            Try
                ' The scores are written as numbers and the timestamps as Date values, so the
                ' cells hold types that LoadRecord can convert back with CDbl and CDate.
                DataGridView1.Rows(CInt(index)).Cells(2).Value = record.ScoreOne
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(2).Value = 0
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(3).Value = record.ScoreTwo
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(3).Value = 0
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(4).Value = record.Suffix
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(4).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(5).Value = record.Prefix
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(5).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(6).Value = record.Tooltip
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(6).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(7).Value = record.Subtitle
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(7).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(8).Value = record.Footer
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(8).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(9).Value = record.FirstCapturedAt
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(9).Value = Now
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(10).Value = record.SecondCapturedAt
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(10).Value = Now
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(11).Value = record.Placeholder
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(11).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(12).Value = record.Hint
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(12).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(13).Value = record.Description
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(13).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(14).Value = record.Comment
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(14).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(15).Value = record.Notes
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(15).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(16).Value = record.Title
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(16).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(17).Value = record.Heading
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(17).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(18).Value = record.ResourceValueA
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(18).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(19).Value = record.ThirdCapturedAt
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(19).Value = Now
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(20).Value = record.Summary
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(20).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(21).Value = record.ResourceValueB
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(21).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(22).Value = record.FourthCapturedAt
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(22).Value = Now
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(23).Value = record.Tag
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(23).Value = ""
            End Try
            Try
                DataGridView1.Rows(CInt(index)).Cells(24).Value = record.Remark
            Catch ex As Exception
                DataGridView1.Rows(CInt(index)).Cells(24).Value = ""
            End Try
        End Sub

        ''' <summary>
        ''' Builds a code from the current date and time parts followed by a random number, combined
        ''' by JoinAll. The parts are not zero-padded: month 3 contributes "3" and minute 5
        ''' contributes "5", so the pieces vary in length.
        ''' </summary>
        Private Function BuildStampCode() As String
            Dim code As String
            Dim rnd As Random
            Dim parts() As String
            rnd = New Random()
            parts = New String(7) {}
            ' Now is read separately for each part. If the clock crosses a boundary between reads,
            ' say from second 59 to 0, the parts can come from different instants.
            parts(0) = Now.Year.ToString()
            parts(1) = Now.Month.ToString()
            parts(2) = Now.Day.ToString()
            parts(3) = Now.Hour.ToString()
            parts(4) = Now.Minute.ToString()
            parts(5) = Now.Second.ToString()
            parts(6) = Now.Millisecond.ToString()
            ' Random.Next excludes its upper bound, so this yields 10000000 through 99999998,
            ' always eight digits.
            parts(7) = rnd.Next(10000000, 99999999).ToString()
            code = JoinAll(parts)
            Return code
        End Function

        ''' <summary>
        ''' Does nothing when no item is selected. The query text is stored before the busy check,
        ''' so clicking while the worker runs still replaces _pendingQuery even though no new run
        ''' starts.
        ''' </summary>
        Private Sub OnFieldMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            If ListView1.SelectedItems.Count = 0 Then Exit Sub
            _pendingQuery = ListView1.SelectedItems(0).SubItems(1).Text
            ' The worker returned by ReadStatus is set to report progress and accept cancellation
            ' on every click, before the busy check.
            SetWorkerReportsProgress(ReadStatus(Me), True)
            SetWorkerSupportsCancel(ReadStatus(Me), True)
            If Not IsWorkerBusy(ReadStatus(Me)) Then
                ' Progress is reset to 0 and given its status text, prepared by RunJobCleanup and
                ' shown before the worker starts, so it is visible for the whole run.
                SendLongValue(MyProgress1, 0L)
                SendTextSecond(MyProgress1, LookupOrderValue(47868))
                RunJobCleanup(MyProgress1)
                MyProgress1.Visible = True
                StartWorker(ReadStatus(Me))
            End If
        End Sub

        ''' <summary>
        ''' CallResetState runs first on every completion, whether or not any names are shown.
        ''' </summary>
        Private Sub OnLoadWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            CallResetState(Me)
            If _canContinue Then
                ' UBound of an empty array is -1, so the loop then runs zero times. Each entry is
                ' converted with CStr and shown through BuildDisplayText.
                For i As Long = 0 To UBound(_nameList, 1)
                    Dim name As String = CStr(CType(_nameList, Object())(CInt(i)))
                    ShowRecord(Me, BuildDisplayText(name))
                Next
            End If
            ' Hidden on every completion, including when _canContinue is False.
            MyProgress1.Visible = False
        End Sub

        ''' <summary>
        ''' The five navigation handlers differ only in the lookup key whose text they pass to
        ''' SendKeysText.
        ''' </summary>
        Private Sub OnFirstButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            SendKeysText(LookupOrderValue(23744))
        End Sub

        Private Sub OnPreviousButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            SendKeysText(LookupOrderValue(23752))
        End Sub

        Private Sub OnNextButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            SendKeysText(LookupOrderValue(23760))
        End Sub

        Private Sub OnLastButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            SendKeysText(LookupOrderValue(23768))
        End Sub

        Private Sub OnRefreshButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            SendKeysText(LookupOrderValue(23776))
        End Sub

        Private Sub OnFieldKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
            ' Only Enter (character 13) starts the job; any other key passes through untouched.
            If e.KeyChar <> ChrW(13) Then Exit Sub
            ' Handled is set before the blank check, so Enter is consumed even when TextBox3 holds
            ' only whitespace and nothing starts.
            e.Handled = True
            If Trim(TextBox3.Text) = "" Then Exit Sub
            ' Configures the worker returned by ReadFlag, not the one from ReadStatus used on
            ' mouse down.
            SetWorkerReportsProgress(ReadFlag(Me), True)
            SetWorkerSupportsCancel(ReadFlag(Me), True)
            If Not IsWorkerBusy(ReadFlag(Me)) Then
                ' TextBox3 is disabled only when the worker actually starts. If the worker is
                ' already busy, the keypress does nothing more.
                TextBox3.Enabled = False
                SendLongValue(MyProgress1, 0L)
                SendTextSecond(MyProgress1, LookupOrderValue(26188))
                RunJobCleanup(MyProgress1)
                MyProgress1.Visible = True
                StartWorker(ReadFlag(Me))
            End If
        End Sub

    End Class
End Namespace
