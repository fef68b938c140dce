' Part of the main form that marks checked list rows as billed and reloads the list in the
' background. RunExport sends each checked row's key, read from sub-item 1, to InvokeHelperXpz and
' then starts BackgroundWorker1. Pressing Enter in PathTextBox starts BackgroundWorker2 instead.
' OnWorkerCompleted rebuilds the list from the shared _rowItems array, and it fills sub-item 1
' with each key, which is the column RunExport reads later. The Shared helpers give outside code
' access to this form's workers, progress indicators, event-hub handlers and data-access calls.
Imports System.ComponentModel

Namespace App.Billing.Forms
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub RunExport(sender As Object, e As EventArgs)
        Dim prompt As App.Dialogs3.PromptForm
        Dim doneMessage As App.Dialogs.DraggableForm
        Dim billNo As String = ""
        Dim billDate As DateTime
        Dim emptyMessage As App.Dialogs.DraggableForm
        Dim hasChecked As Boolean = False
        Try
            ' The first pass only detects whether any row is checked, so the user is never
            ' prompted when there is nothing to process.
            For i As Integer = 0 To FileListView.Items.Count - 1
                If FileListView.Items(i).Checked Then
                    hasChecked = True
                    Exit For
                End If
            Next

            If hasChecked Then
                prompt = New App.Dialogs3.PromptForm(LookupResource(66600), LookupResource(16034))
                If prompt.ShowDialog() = DialogResult.OK Then
                    ProgressBar1.Value = 0
                    ProgressBar1.Text = LookupResource(66636)
                    ProgressBar1.Refresh()
                    ProgressBar1.Visible = True

                    For j As Integer = 0 To FileListView.Items.Count - 1
                        ' DoEvents lets the form repaint between saves, but it also lets other UI
                        ' events run before this loop finishes.
                        Application.DoEvents()
                        If FileListView.Items(j).Checked Then
                            billNo = ""
                            ' Formatting Now with a format string from resources and parsing it
                            ' back with CDate keeps only the date and time parts that the format
                            ' includes.
                            billDate = CDate(Format(Now, LookupResource(16046)))
                            billNo = FileListView.Items(j).SubItems(1).Text
                            ' Each checked row gets its own timestamp name and date, read at the
                            ' moment that row is saved.
                            InvokeHelperXpz(billNo, BuildTimestampName(), billDate, _contextValue, _pendingTag)
                        End If
                    Next

                    ProgressBar1.Visible = False
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not BackgroundWorker1.IsBusy Then
                        ProgressBar1.Value = 0
                        ProgressBar1.Text = LookupResource(26188)
                        ProgressBar1.Refresh()
                        ProgressBar1.Visible = True
                        ' The reload starts from a one-element array whose only entry is Nothing.
                        ' OnWorkerCompleted walks this array to UBound, so anything the worker
                        ' does not replace is still visited.
                        _rowItems = New String(0) {}
                        BackgroundWorker1.RunWorkerAsync()
                    End If

                    ' The completion message shows as soon as the worker starts, without waiting
                    ' for the reload to finish.
                    doneMessage = New App.Dialogs.DraggableForm(LookupResource(66668), LookupResource(3332))
                    doneMessage.ShowDialog()
                End If
            Else
                emptyMessage = New App.Dialogs.DraggableForm(LookupResource(35248), LookupResource(3332))
                emptyMessage.ShowDialog()
            End If
        Catch ex As Exception
            ' Any failure hides the progress bar so it does not stay on screen after the error.
            ProgressBar1.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Concatenates the current year, month, day, hour, minute, second and millisecond with no
    ''' padding, then appends a random number from 10000000 to 99999998. For example, month 3 adds
    ''' "3" while month 12 adds "12", so the length of the result varies. Date.Now is read again for
    ''' each part.
    ''' </summary>
    Private Function BuildTimestampName() As String

        Dim RND As System.Random
        Dim a(7) As String

        RND = New System.Random

        a(0) = Date.Now.Year.ToString
        a(1) = Date.Now.Month.ToString
        a(2) = Date.Now.Day.ToString
        a(3) = Date.Now.Hour.ToString
        a(4) = Date.Now.Minute.ToString
        a(5) = Date.Now.Second.ToString
        a(6) = Date.Now.Millisecond.ToString
        a(7) = RND.Next(10000000, 99999999).ToString

        Return String.Concat(a)

    End Function

    Private Sub RunFirstCommand(sender As Object, e As EventArgs)
        ' Sends a key sequence taken from resources to the control that currently has focus. The
        ' four handlers below do the same with their own resource strings.
        SendKeys.Send(LookupResource(23744))
    End Sub

    Private Sub RunSecondCommand(sender As Object, e As EventArgs)
        SendKeys.Send(LookupResource(23752))
    End Sub

    Private Sub RunThirdCommand(sender As Object, e As EventArgs)
        SendKeys.Send(LookupResource(23760))
    End Sub

    Private Sub RunFourthCommand(sender As Object, e As EventArgs)
        SendKeys.Send(LookupResource(23768))
    End Sub

    Private Sub RunFifthCommand(sender As Object, e As EventArgs)
        SendKeys.Send(LookupResource(23776))
    End Sub

    Private Sub OnKeyPressFilter(sender As Object, e As KeyPressEventArgs)
        Dim flag As Boolean
        ' Only Enter (character code 13) is handled here; every other key keeps its default
        ' behavior.
        flag = e.KeyChar = ChrW(13)
        If Not flag Then
            Return
        End If
        ' Marking the key as handled stops the text box from processing the Enter itself.
        e.Handled = True
        ' A path that is empty or only spaces does nothing.
        flag = Trim(PathTextBox.Text) <> ""
        If flag Then
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            flag = Not BackgroundWorker2.IsBusy
            If flag Then
                ' The text box stays disabled while the worker runs; OnWorkerCompleted enables it
                ' again.
                PathTextBox.Enabled = False
                ProgressBar1.Value = 0
                ProgressBar1.Text = LookupResource(26188)
                ProgressBar1.Refresh()
                ProgressBar1.Visible = True
                BackgroundWorker2.RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub OnWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        Dim item As ListViewItem
        Dim record As z.ChartDataRecord
        Dim isValid As Boolean

        ' The list is always cleared first, so when _isInitialized is False it is left empty.
        FileListView.Items.Clear()
        isValid = _isInitialized
        If isValid Then
            For i As Long = 0 To UBound(_rowItems)
                Application.DoEvents()
                item = New ListViewItem("")
                record = New z.ChartDataRecord()
                ' This overwrites the record created on the line above, so the loaded record
                ' supplies the current and previous values for the row, using the two date
                ' pickers.
                record = CType(InvokeHelperXpy(_rowItems(i), StartDatePicker, EndDatePicker), z.ChartDataRecord)
                ' Column order is the empty item text, the key, the current value, the previous
                ' value, and a status string chosen by whether CheckExists finds the key.
                item.SubItems.Add(_rowItems(i))
                item.SubItems.Add(record.CurrentValue)
                item.SubItems.Add(record.PreviousValue)
                isValid = IsValidValue(_rowItems(i))
                If isValid Then
                    item.SubItems.Add(LookupResource(13134))
                Else
                    item.SubItems.Add(LookupResource(12904))
                End If
                FileListView.Items.Add(item)
            Next
        End If
        ProgressBar1.Visible = False
        PathTextBox.Enabled = True
    End Sub

    ''' <summary>
    ''' Shared wrapper so the Shared helpers and other classes can fetch localized strings by
    ''' numeric id.
    ''' </summary>
    Friend Shared Function LookupResource(ByVal id As Integer) As String
        Return Localization3.ResourceLookup.GetString(id)
    End Function

    Private Sub ResetState()
    End Sub

    Private Sub PrepareSession()
    End Sub

    Friend Shared Sub AddItemToList(ByVal indicator As Object, ByVal panel As Object)
        ' Casts the object arguments directly, so an indicator that is not a ProgressIndicator, or
        ' a panel that is not a Control, throws an invalid-cast exception. The indicator is set up
        ' against the form that contains the panel.
        CType(indicator, Utilities2.ProgressIndicator).InitProgress(CType(panel, Control).FindForm())
    End Sub

    Friend Shared Function GetStateOne(ByVal form As MainForm) As BackgroundWorker
        ' These two accessors let Shared code reach this form's BackgroundWorker1 and SaveWorker.
        Return form.BackgroundWorker1
    End Function

    Friend Shared Function GetStateTwo(ByVal form As MainForm) As BackgroundWorker
        Return form.SaveWorker
    End Function

    Friend Shared Sub SetLongValue(ByVal indicator As Object, ByVal value As Long)
        ' Each setter below casts the object to ProgressIndicator in the same way and changes one
        ' property or calls Refresh.
        CType(indicator, Utilities2.ProgressIndicator).Value = value
    End Sub

    Friend Shared Sub SetTextValue(ByVal indicator As Object, ByVal text As String)
        CType(indicator, Utilities2.ProgressIndicator).ProgressText = text
    End Sub

    Friend Shared Sub SetAlternateTextValue(ByVal indicator As Object, ByVal text As String)
        CType(indicator, Utilities2.ProgressIndicator).Text = text
    End Sub

    Friend Shared Sub ClearItemListState(ByVal indicator As Object)
        CType(indicator, Utilities2.ProgressIndicator).Refresh()
    End Sub

    Friend Shared Sub InvokeEmnOnHost(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.ProgressHandler)
        ' The add methods here pair with ExportWithOptions and InvokeEmlOnHost, which remove the
        ' same handler types from the hub.
        hub.AddProgressHandler(handler)
    End Sub

    Friend Shared Sub InvokeEmkOnHost(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.StringEventHandler)
        hub.AddStatusHandler(handler)
    End Sub

    Friend Shared Sub ExportWithOptions(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.ProgressHandler)
        hub.RemoveProgressHandler(handler)
    End Sub

    Friend Shared Sub InvokeEmlOnHost(ByVal hub As Global.Events.EventHub, ByVal handler As Global.Events.EventHub.StringEventHandler)
        hub.RemoveStatusHandler(handler)
    End Sub

    Friend Shared Function InvokeHelperXpy(ByVal key As Object, ByVal fromPicker As Object, ByVal toPicker As Object) As z.ChartDataRecord
        ' Thin Shared pass-throughs to the data-access layer; the picker arguments are passed on
        ' unchanged.
        Return Database2.DataAccess16.LoadRecord(key, fromPicker, toPicker)
    End Function

    Friend Shared Function InvokeHelperXpv(ByVal key As Object, ByVal fromPicker As Object, ByVal toPicker As Object) As DataTable
        Return Database2.DataAccess16.QueryDataTableByKey(key, fromPicker, toPicker)
    End Function

    Friend Shared Function InvokeHelperXpz(ByVal key As Object, ByVal billNo As Object, ByVal changedAt As Date, ByVal fromPicker As Object, ByVal toPicker As Object) As Boolean
        Return Database2.DataAccess16.SaveParameterizedRecord(key, billNo, changedAt, fromPicker, toPicker)
    End Function

    Friend Shared Function IsValidValue(ByVal key As Object) As Boolean
        Return Database2.DataAccess16.CheckExists(key)
    End Function
End Class
End Namespace
