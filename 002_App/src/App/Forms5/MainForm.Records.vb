' Handlers for a records form: each checks input through Evaluate* helpers, shows a message dialog
' and stops on failure, and otherwise sets CurrentItem and starts a background worker. The input
' comes from LoadViewSettings, from the grid's current row, from the selected ListView item, or
' from a batch of rows read through DatabaseHelper. The remaining handlers send keystrokes or
' switch combo box auto-complete on and off. Each message uses resource 3332 as its second
' argument.
Imports App.Dialogs
Imports App.Dialogs3

Namespace App.Forms5
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both checks must pass before anything else runs. Otherwise the worker is started only if it
    ''' isn't already busy, so a second load during a run does not start a new one.
    ''' </summary>
    Private Sub OnLoadPage(sender As System.Object, e As System.EventArgs)
        Dim t As New cd.ExportItem
        t = LoadViewSettings(Me)
        If EvaluateLong(t.Id) = False Then
            Dim m As New DraggableForm(CStr(GetResourceObject(27688)), CStr(GetResourceObject(3332)))
            m.ShowDialog()
            Exit Sub
        End If
        If EvaluateObject(t) = False Then
            Dim m As New DraggableForm(CStr(GetResourceObject(27688)), CStr(GetResourceObject(3332)))
            m.ShowDialog()
            Exit Sub
        End If
        CurrentItem = t.Code
        GetGeneratedName(Me).WorkerReportsProgress = True
        GetGeneratedName(Me).WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is busy. RunWorkerAsync also returns at once, so the
        ' message below appears as soon as the run is queued.
        If Not GetGeneratedName(Me).IsBusy Then
            GetGeneratedName(Me).RunWorkerAsync()
        End If
        Dim done As New DraggableForm(CStr(GetResourceObject(27674)), CStr(GetResourceObject(3332)))
        done.ShowDialog()
    End Sub

    Private Sub OnSaveRecord(sender As System.Object, e As System.EventArgs)
        Dim t As New cd.ExportItem
        t = LoadViewSettings(Me)
        ' Microsoft.VisualBasic.Trim returns an empty string for Nothing, so a missing Code, Name
        ' or Spec is also rejected. Or does not short-circuit, so all three fields are trimmed.
        If Trim(t.Code) = "" Or Trim(t.Name) = "" Or Trim(t.Spec) = "" Then
            Dim m As New DraggableForm(CStr(GetResourceObject(23724)), CStr(GetResourceObject(3332)))
            m.ShowDialog()
            Exit Sub
        End If
        ' A True result from EvaluateThreeWay blocks the save. OnBuildRecord uses the opposite
        ' rule and requires True.
        If EvaluateThreeWay(t.Code, t.Name, t.Spec) Then
            Dim m As New DraggableForm(CStr(GetResourceObject(47896)), CStr(GetResourceObject(3332)))
            m.ShowDialog()
            Exit Sub
        End If
        If EvaluateObjectFlag(t) = False Then
            Dim m As New DraggableForm(CStr(GetResourceObject(34854)), CStr(GetResourceObject(3332)))
            m.ShowDialog()
            Exit Sub
        End If
        CurrentItem = t.Code
        GetHiddenValue(Me).WorkerReportsProgress = True
        GetHiddenValue(Me).WorkerSupportsCancellation = True
        If Not GetHiddenValue(Me).IsBusy Then
            GetHiddenValue(Me).RunWorkerAsync()
        End If
        Dim done As New DraggableForm(CStr(GetResourceObject(34840)), CStr(GetResourceObject(3332)))
        done.ShowDialog()
    End Sub

    Private Sub OnBuildRecord(sender As System.Object, e As System.EventArgs)
        Dim t As New cd.ExportItem
        t = LoadViewSettings(Me)
        ' OnBuildRecord only goes ahead when EvaluateThreeWay reports True for this Code, Name and
        ' Spec.
        If EvaluateThreeWay(t.Code, t.Name, t.Spec) = False Then
            Dim m As New DraggableForm(CStr(GetResourceObject(25614)), CStr(GetResourceObject(3332)))
            m.ShowDialog()
            Exit Sub
        End If
        ' The confirmation text is resource 47922, then Code, Name and Spec, with resource 4334
        ' placed between each pair. Any result other than OK ends the handler without a change.
        Dim p As New PromptForm(CStr(GetResourceObject(47922)) & t.Code & CStr(GetResourceObject(4334)) & t.Name & CStr(GetResourceObject(4334)) & t.Spec, CStr(GetResourceObject(16034)))
        If p.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If EvaluateTriple(t.Code, t.Name, t.Spec) = False Then
            Dim m As New DraggableForm(CStr(GetResourceObject(25614)), CStr(GetResourceObject(3332)))
            m.ShowDialog()
            Exit Sub
        End If
        CurrentItem = t.Code
        GetHiddenValue(Me).WorkerReportsProgress = True
        GetHiddenValue(Me).WorkerSupportsCancellation = True
        If Not GetHiddenValue(Me).IsBusy Then
            GetHiddenValue(Me).RunWorkerAsync()
        End If
        Dim done As New DraggableForm(CStr(GetResourceObject(25600)), CStr(GetResourceObject(3332)))
        done.ShowDialog()
    End Sub

    Private Sub OnGridMouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Try
            ' If no cell is current, CurrentCell is Nothing and this line throws. The outer Catch
            ' swallows the error, so the click does nothing.
            Dim m As Long = DataGridView1.CurrentCell.RowIndex
            If m < 0 Then Exit Sub
            Dim d As New cd.ExportItem
            ' Each cell is read in its own Try, so one empty or unconvertible cell (for example,
            ' DBNull going into a String field) only falls back to that field's default. The rest
            ' of the row is still copied.
            Try
                d.Id = DataGridView1.Rows(m).Cells(0).Value
            Catch ex As Exception
                d.Id = 0
            End Try
            Try
                d.Code = DataGridView1.Rows(m).Cells(1).Value
            Catch ex As Exception
                d.Code = ""
            End Try
            Try
                d.Name = DataGridView1.Rows(m).Cells(2).Value
            Catch ex As Exception
                d.Name = ""
            End Try
            Try
                d.Spec = DataGridView1.Rows(m).Cells(3).Value
            Catch ex As Exception
                ' Spec and Remark fall back to the literal shown, while the other text fields fall
                ' back to an empty string. Id falls back to 0.
                d.Spec = "无"
            End Try
            Try
                d.Sender = DataGridView1.Rows(m).Cells(4).Value
            Catch ex As Exception
                d.Sender = ""
            End Try
            Try
                d.Receiver = DataGridView1.Rows(m).Cells(5).Value
            Catch ex As Exception
                d.Receiver = ""
            End Try
            Try
                d.Address = DataGridView1.Rows(m).Cells(6).Value
            Catch ex As Exception
                d.Address = ""
            End Try
            Try
                d.Remark = DataGridView1.Rows(m).Cells(7).Value
            Catch ex As Exception
                d.Remark = "无"
            End Try
            Try
                d.Weight = DataGridView1.Rows(m).Cells(8).Value
            Catch ex As Exception
                d.Weight = ""
            End Try
            Try
                d.Price = DataGridView1.Rows(m).Cells(9).Value
            Catch ex As Exception
                d.Price = ""
            End Try
            ' The whole row, columns 0 to 9, is passed on in a single call after all fields are
            ' filled.
            ApplyRecordUpdate(Me, d)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnValidateInput(sender As System.Object, e As System.EventArgs)
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' Only the first selected item is used, and its first subitem's text is the code passed to
        ' EvaluateFlagValue.
        Dim code As String = ListView1.SelectedItems(0).SubItems(0).Text
        Dim p As New PromptForm(CStr(GetResourceObject(47936)) & code & CStr(GetResourceObject(47950)), CStr(GetResourceObject(16034)))
        If p.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If EvaluateFlagValue(code) = False Then
            Dim m As New DraggableForm(CStr(GetResourceObject(47972)), CStr(GetResourceObject(3332)))
            m.ShowDialog()
            Exit Sub
        End If
        GetHiddenValue(Me).WorkerReportsProgress = True
        GetHiddenValue(Me).WorkerSupportsCancellation = True
        If Not GetHiddenValue(Me).IsBusy Then
            GetHiddenValue(Me).RunWorkerAsync()
        End If
        Dim done As New DraggableForm(CStr(GetResourceObject(47958)), CStr(GetResourceObject(3332)))
        done.ShowDialog()
    End Sub

    Private Sub OnProcessRecords(sender As System.Object, e As System.EventArgs)
        Dim uiForm As New Global.App.Ui2.MainForm
        If uiForm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The progress control is reset and shown before the loop. Application.DoEvents lets it
        ' paint before the blocking database read.
        SetTaskValue(MyProgress1, 0L)
        SetTaskDescription(MyProgress1, GetResourceObject(47986))
        ResetTaskOption(MyProgress1)
        MyProgress1.Visible = True
        Application.DoEvents()
        Dim t As New cd.ExportItem
        t = Application2.AppState.CurrentItem
        Dim rows(0) As String
        ' rows starts with one element, and the loop then walks whatever array ReadStringRows
        ' leaves in it.
        Global.App.Database.DatabaseHelper.ReadStringRows(rows)
        Try
            ' The same item t is reused for every row, and only Name changes. For each row,
            ' EvaluateThreeWay picks EvaluateTextValue when it reports True and EvaluateObjectFlag
            ' otherwise. The return values are ignored, and Nothing entries are skipped.
            For i As Integer = 0 To rows.Length - 1
                Application.DoEvents()
                t.Name = rows(i)
                If t.Name IsNot Nothing Then
                    If EvaluateThreeWay(t.Code, t.Name, t.Spec) Then
                        EvaluateTextValue(t)
                    Else
                        EvaluateObjectFlag(t)
                    End If
                End If
            Next
            ' The worker starts once, after all rows have been processed, not once per row.
            CurrentItem = t.Code
            GetHiddenValue(Me).WorkerReportsProgress = True
            GetHiddenValue(Me).WorkerSupportsCancellation = True
            If Not GetHiddenValue(Me).IsBusy Then
                GetHiddenValue(Me).RunWorkerAsync()
            End If
            MyProgress1.Visible = False
            Dim m As New DraggableForm(CStr(GetResourceObject(48022)), CStr(GetResourceObject(3332)))
            FocusControl(Me)
            m.ShowDialog()
        Catch ex As Exception
            MyProgress1.Visible = False
            Dim a As New DraggableForm(CStr(GetResourceObject(48042)), CStr(GetResourceObject(3332)))
            FocusControl(Me)
            a.ShowDialog()
        End Try
    End Sub

    Private Sub OpenFileMenu(sender As System.Object, e As System.EventArgs)
        ' SendKeys.Send puts the keystrokes from resource 23744 into the focused window. The four
        ' handlers below do the same with their own resource strings.
        SendKeys.Send(CStr(GetResourceObject(23744)))
    End Sub

    Private Sub OpenEditMenu(sender As System.Object, e As System.EventArgs)
        SendKeys.Send(CStr(GetResourceObject(23752)))
    End Sub

    Private Sub OpenViewMenu(sender As System.Object, e As System.EventArgs)
        SendKeys.Send(CStr(GetResourceObject(23760)))
    End Sub

    Private Sub OpenToolsMenu(sender As System.Object, e As System.EventArgs)
        SendKeys.Send(CStr(GetResourceObject(23768)))
    End Sub

    Private Sub OpenHelpMenu(sender As System.Object, e As System.EventArgs)
        SendKeys.Send(CStr(GetResourceObject(23776)))
    End Sub

    Private Sub EnableNameAutoComplete(sender As System.Object, e As System.EventArgs)
        ' With ListItems as the source, suggestions come only from the combo box's own Items
        ' collection.
        ComboBox3.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        ComboBox3.AutoCompleteSource = AutoCompleteSource.ListItems
    End Sub

    Private Sub EnableCodeAutoComplete(sender As System.Object, e As System.EventArgs)
        ComboBox6.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        ComboBox6.AutoCompleteSource = AutoCompleteSource.ListItems
    End Sub

    Private Sub EnableCityAutoComplete(sender As System.Object, e As System.EventArgs)
        ComboBox4.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        ComboBox4.AutoCompleteSource = AutoCompleteSource.ListItems
    End Sub

    ''' <summary>
    ''' Auto-complete is switched off before Items is cleared and refilled, and
    ''' EnableTitleAutoComplete switches it back on. If DataItems is Nothing, UBound throws and the
    ''' catch leaves the list empty. If DataItems is an empty array, UBound returns -1 and nothing
    ''' is added.
    ''' </summary>
    Private Sub ResetAutoComplete(sender As System.Object, e As System.EventArgs)
        ComboBox8.AutoCompleteMode = AutoCompleteMode.None
        ComboBox8.AutoCompleteSource = AutoCompleteSource.None
        ComboBox8.Items.Clear()
        Try
            ' Names added before a failing element stay in the list, because the Catch only stops
            ' the loop.
            For i As Long = 0 To UBound(Application2.AppState.DataItems)
                ComboBox8.Items.Add(Application2.AppState.DataItems(i).Name)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EnableTitleAutoComplete(sender As System.Object, e As System.EventArgs)
        ComboBox8.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        ComboBox8.AutoCompleteSource = AutoCompleteSource.ListItems
    End Sub

    Private Sub RunValidation(sender As System.Object, e As System.EventArgs)
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim code As String = ListView1.SelectedItems(0).SubItems(0).Text
        ' The selected code is handed to ExportForm's constructor, and the dialog is modal, so the
        ' handler waits until it closes.
        Dim f As New Global.App.Export.ExportForm(code)
        f.ShowDialog()
    End Sub
End Class
End Namespace
