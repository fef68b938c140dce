' Implements the editor's toolbar actions: it opens a file into the document model, saves or
' exports to a path, filters model items into an export file, switches which of three canvas
' buttons is active, and appends new labels to the canvas. Opening first runs the chosen file
' through CheckConfiguration. Only then does it record the path in _currentPath and the status
' label, fill _documentModel from _importData and call InvokeLoadState. Save reuses _currentPath
' when it is non-empty, while export always prompts; both pass the path to InvokeOpenPath. Opening
' and ShowItems place items from index 1 upward, so slot 0 goes unused.
Namespace App.Editor
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub OnOpenClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim dialog As OpenFileDialog
        Dim count As Int64
        Dim index As Int64
        Dim isOk As Boolean

        dialog = New OpenFileDialog
        SetDialogFilter(dialog, FetchResource(61960))
        ' OpenFileDialog.FilterIndex is 1-based, so 2 preselects the second description/pattern
        ' pair of the resource filter string.
        SetDialogFilterIndex(dialog, 2)
        SetRestoreDirectory(dialog, True)
        ' The starting folder is the startup path joined with a resource suffix. RestoreDirectory
        ' puts the process working directory back after the dialog closes.
        SetDialogDirectory(dialog, ConcatStrings(GetStartupPath(), FetchResource(62000)))
        isOk = ShowCommonDialog(dialog) = DialogResult.OK
        If Not isOk Then
            Exit Sub
        End If
        ' A cancelled dialog or a failed configuration check returns before anything changes, so
        ' _currentPath, the status text and the model keep their previous values.
        isOk = CheckConfiguration(CStr(GetDialogFileName(dialog)))
        If Not isOk Then
            Exit Sub
        End If
        _currentPath = GetDialogFileName(dialog)
        SetToolStripItemText(GetStatusStripLabel(Me), _currentPath)
        ' Runs only after the file has passed the configuration check.
        ' The path and status text above are changed only then as well.
        InvokeClosePhase(Me)
        If isOk Then
            ' Import data is loaded and read from the path before its size and count are queried,
            ' and the per-item reads below depend on that order.
            LoadImportData(_importData)
            InputImportData(_importData, _currentPath)
            _documentModel.PanelSize = GetImportSize(_importData)
            count = GetImportCount(_importData)
            ' ReDim without Preserve replaces the old items. A count of 3 gives bounds 0..3, the
            ' loop fills slots 1 to 3 and slot 0 keeps default values. With a count of 0 the loop
            ' body never runs.
            ReDim _documentModel.Items(CInt(count))
            For index = 1 To count
                ' Each field of slot index goes to GetOneData, and the same index is passed last.
                CType(_importData, SideSingleTemplate.MDImportData).GetOneData(_documentModel.Items(index).StartPoint, _documentModel.Items(index).EndPoint, _documentModel.Items(index).Text, _documentModel.Items(index).Kind, _documentModel.Items(index).Content, _documentModel.Items(index).Font, _documentModel.Items(index).IsActive, _documentModel.Items(index).Location, _documentModel.Items(index).Size, _documentModel.Items(index).Image, index)
            Next
            ' Runs only after every slot has been filled from the import data.
            InvokeLoadState(Me)
        End If

    End Sub

    ''' <summary>
    ''' When a path is already known, it is reused without prompting. Otherwise a save dialog
    ''' collects one, with the default extension, filter, title, suggested name and starting folder
    ''' all taken from resources.
    ''' </summary>
    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim fileName As String
        Dim dialog As SaveFileDialog
        Dim isOk As Boolean

        ' A non-zero result means _currentPath differs from the empty string, so a path has been
        ' set by an earlier open, save or export.
        isOk = CompareText(_currentPath, "", False) <> 0
        If isOk Then
            InvokeOpenPath(Me, _currentPath)
        Else
            fileName = ""
            dialog = New SaveFileDialog
            SetRestoreDirectory(dialog, True)
            ' With AddExtension on, the dialog appends the default extension when the typed name
            ' has none.
            SetAddExtension(dialog, True)
            SetFileDialogDefaultExt(dialog, FetchResource(62036))
            SetDialogFilter(dialog, FetchResource(62046))
            SetFileDialogTitle(dialog, FetchResource(3416))
            SetFileDialogFileName(dialog, FetchResource(62084))
            SetDialogDirectory(dialog, ConcatStrings(GetStartupPath(), FetchResource(62000)))
            isOk = ShowCommonDialog(dialog) = DialogResult.OK
            If Not isOk Then
                Exit Sub
            End If
            fileName = CStr(GetDialogFileName(dialog))
            dialog = Nothing
            ' The path is stored before InvokeOpenPath, so later saves take the first branch and
            ' skip the dialog.
            _currentPath = fileName
            SetToolStripItemText(GetStatusStripLabel(Me), _currentPath)
            InvokeOpenPath(Me, _currentPath)
        End If

    End Sub

    ''' <summary>
    ''' Builds an export from a snapshot of the control state and writes it to fileName. A
    ''' confirmation form is shown only when the write call returns True.
    ''' </summary>
    Private Sub ShowItems(ByVal fileName As String)

        Dim state As Application2.AppState.ControlState
        Dim index As Int32
        Dim dialog As App.Dialogs.DraggableForm
        Dim isShape As Boolean
        Dim isMatch As Boolean
        Dim hasValue As Boolean

        state = GetControlState(Me)
        InvokeExportIntLoad(_exportData)
        ' The export is initialised and given the panel size before any item is added.
        InvokeExportAddSize(_exportData, state.PanelSize)
        ' The walk starts at 1, matching how OnOpenClick fills the items, so slot 0 is never
        ' exported.
        For index = 1 To GetArrayUpperBound(state.Items, 1)
            ' Items whose kind equals either of two resource strings form one group. All other
            ' kinds are handled in the Else branch below.
            isShape = CompareText(state.Items(index).Kind, FetchResource(61926), False) = 0 Or CompareText(state.Items(index).Kind, FetchResource(61902), False) = 0
            If isShape Then
                isMatch = CompareText(state.Items(index).Kind, FetchResource(61902), False) = 0
                If isMatch Then
                    ' An item of the second kind is exported only when its label carries an image.
                    ' An item of the first kind is exported unconditionally.
                    hasValue = Not (GetLabelImage(state.Items(index).Label) Is Nothing)
                    If hasValue Then
                        InvokeExportAddOneData(_exportData, state.Items(index).StartPoint, state.Items(index).EndPoint, state.Items(index).Text, state.Items(index).Kind, state.Items(index).Content, state.Items(index).Font, state.Items(index).IsActive, state.Items(index).Location, state.Items(index).Size, state.Items(index).Image)
                    End If
                Else
                    InvokeExportAddOneData(_exportData, state.Items(index).StartPoint, state.Items(index).EndPoint, state.Items(index).Text, state.Items(index).Kind, state.Items(index).Content, state.Items(index).Font, state.Items(index).IsActive, state.Items(index).Location, state.Items(index).Size, state.Items(index).Image)
                End If
            Else
                ' For every other kind, an item is skipped when it has no label or when its label
                ' text is empty. For example, a label whose text was cleared is left out.
                hasValue = Not (state.Items(index).Label Is Nothing)
                If hasValue Then
                    isMatch = CompareText(GetLabelText(state.Items(index).Label), "", False) <> 0
                    If isMatch Then
                        InvokeExportAddOneData(_exportData, state.Items(index).StartPoint, state.Items(index).EndPoint, state.Items(index).Text, state.Items(index).Kind, state.Items(index).Content, state.Items(index).Font, state.Items(index).IsActive, state.Items(index).Location, state.Items(index).Size, state.Items(index).Image)
                    End If
                End If
            End If
        Next

        hasValue = InvokeExportOutData(_exportData, fileName)
        If hasValue Then
            ' Both strings of the confirmation form come from resources.
            dialog = New App.Dialogs.DraggableForm(CStr(FetchResource(59762)), CStr(FetchResource(3332)))
            ShowFormDialog(dialog)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same dialog setup as the prompting branch of OnSaveClick but always shows it. The
    ''' chosen file becomes _currentPath, so a later save goes there without asking.
    ''' </summary>
    Private Sub OnExportClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim fileName As String
        Dim dialog As SaveFileDialog
        Dim isOk As Boolean

        fileName = ""
        dialog = New SaveFileDialog
        SetRestoreDirectory(dialog, True)
        SetAddExtension(dialog, True)
        SetFileDialogDefaultExt(dialog, FetchResource(62036))
        SetDialogFilter(dialog, FetchResource(62046))
        SetFileDialogTitle(dialog, FetchResource(3416))
        SetFileDialogFileName(dialog, FetchResource(62084))
        SetDialogDirectory(dialog, ConcatStrings(GetStartupPath(), FetchResource(62000)))
        isOk = ShowCommonDialog(dialog) = DialogResult.OK
        If Not isOk Then
            Exit Sub
        End If
        fileName = CStr(GetDialogFileName(dialog))
        dialog = Nothing
        _currentPath = fileName
        SetToolStripItemText(GetStatusStripLabel(Me), _currentPath)
        InvokeOpenPath(Me, _currentPath)

    End Sub

    ''' <summary>
    ''' This handler and the two below each make exactly one of the three canvas buttons active.
    ''' This one and ApplyVisibility also clear _dragging, while RefreshLayout leaves it unchanged.
    ''' </summary>
    Private Sub UpdateStatus(ByVal sender As Object, ByVal e As EventArgs)

        SetCanvasActive(ReadPngButtonLong1(Me), True)
        SetCanvasActive(ReadPngButtonLong2(Me), False)
        SetCanvasActive(ReadPngButtonLong3(Me), False)
        _dragging = False

    End Sub

    Private Sub RefreshLayout(ByVal sender As Object, ByVal e As EventArgs)

        SetCanvasActive(ReadPngButtonLong1(Me), False)
        SetCanvasActive(ReadPngButtonLong2(Me), True)
        SetCanvasActive(ReadPngButtonLong3(Me), False)

    End Sub

    Private Sub ApplyVisibility(ByVal sender As Object, ByVal e As EventArgs)

        SetCanvasActive(ReadPngButtonLong1(Me), False)
        SetCanvasActive(ReadPngButtonLong2(Me), False)
        SetCanvasActive(ReadPngButtonLong3(Me), True)
        _dragging = False

    End Sub

    ''' <summary>
    ''' Appends one beige label to the canvas and to _documentModel.Items. The three handlers below
    ''' differ only in kind, colour, size and text.
    ''' </summary>
    Private Sub OnAddItemClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim lastIndex As Int64

        ' The new item goes one past the current upper bound. With an upper bound of 3, the
        ' replacement array has bounds 0..4 and the label lands in slot 4.
        lastIndex = GetArrayUpperBound(_documentModel.Items, 1)
        ' CopyArrayContents receives the current items and the larger array, and its result
        ' replaces Items.
        _documentModel.Items = CType(CopyArrayContents(_documentModel.Items, New Application2.AppState.ImportItem(CInt(lastIndex + 1)) {}), Application2.AppState.ImportItem())
        ' The label must exist before the later setters, which all act on this slot's Label.
        _documentModel.Items(lastIndex + 1).Label = New Global.Models.ResizableLabel()
        _documentModel.Items(lastIndex + 1).Kind = CStr(FetchResource(61794))
        _documentModel.Items(lastIndex + 1).IsActive = True
        ' New labels start at (2, 2) in the content panel and are moved from there.
        SetControlLeft(_documentModel.Items(lastIndex + 1).Label, 2)
        SetControlTop(_documentModel.Items(lastIndex + 1).Label, 2)
        SetBackColor(_documentModel.Items(lastIndex + 1).Label, GetBeigeColor())
        SetLabelText(_documentModel.Items(lastIndex + 1).Label, FetchResource(61806))
        ' Adding the label to the content panel's controls is what makes it appear on the canvas.
        AddControl(GetControls(GetContentPanel(Me)), _documentModel.Items(lastIndex + 1).Label)
        ' AutoSize is switched off after the text is set, so the label keeps an explicit size
        ' instead of growing with its text.
        SetLabelAutoSize(_documentModel.Items(lastIndex + 1).Label, False)
        ' Links the label back to this form.
        _documentModel.Items(lastIndex + 1).Label._lateTarget = Me

    End Sub

    ''' <summary>
    ''' Same steps as OnAddItemClick, but with its own kind and text resources and a cornflower
    ''' background.
    ''' </summary>
    Private Sub OnAddTextClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim lastIndex As Int64

        lastIndex = GetArrayUpperBound(_documentModel.Items, 1)
        _documentModel.Items = CType(CopyArrayContents(_documentModel.Items, New Application2.AppState.ImportItem(CInt(lastIndex + 1)) {}), Application2.AppState.ImportItem())
        _documentModel.Items(lastIndex + 1).Label = New Global.Models.ResizableLabel()
        _documentModel.Items(lastIndex + 1).Kind = CStr(FetchResource(61826))
        _documentModel.Items(lastIndex + 1).IsActive = True
        SetControlLeft(_documentModel.Items(lastIndex + 1).Label, 2)
        SetControlTop(_documentModel.Items(lastIndex + 1).Label, 2)
        SetBackColor(_documentModel.Items(lastIndex + 1).Label, GetCornflowerColor())
        SetLabelText(_documentModel.Items(lastIndex + 1).Label, FetchResource(61838))
        AddControl(GetControls(GetContentPanel(Me)), _documentModel.Items(lastIndex + 1).Label)
        SetLabelAutoSize(_documentModel.Items(lastIndex + 1).Label, False)
        _documentModel.Items(lastIndex + 1).Label._lateTarget = Me

    End Sub

    ''' <summary>
    ''' Same steps again, with a green background and a fixed 150 by 50 size set before the text.
    ''' </summary>
    Private Sub OnResizeItemClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim lastIndex As Int64

        lastIndex = GetArrayUpperBound(_documentModel.Items, 1)
        _documentModel.Items = CType(CopyArrayContents(_documentModel.Items, New Application2.AppState.ImportItem(CInt(lastIndex + 1)) {}), Application2.AppState.ImportItem())
        _documentModel.Items(lastIndex + 1).Label = New Global.Models.ResizableLabel()
        _documentModel.Items(lastIndex + 1).Kind = CStr(FetchResource(61858))
        _documentModel.Items(lastIndex + 1).IsActive = True
        SetControlLeft(_documentModel.Items(lastIndex + 1).Label, 2)
        SetControlTop(_documentModel.Items(lastIndex + 1).Label, 2)
        SetBackColor(_documentModel.Items(lastIndex + 1).Label, GetGreenColor())
        SetSize(_documentModel.Items(lastIndex + 1).Label, New Size(150, 50))
        SetLabelText(_documentModel.Items(lastIndex + 1).Label, FetchResource(61870))
        AddControl(GetControls(GetContentPanel(Me)), _documentModel.Items(lastIndex + 1).Label)
        SetLabelAutoSize(_documentModel.Items(lastIndex + 1).Label, False)
        _documentModel.Items(lastIndex + 1).Label._lateTarget = Me

    End Sub

    ''' <summary>
    ''' Same steps with a peru background and a 100 by 100 size, using the same text resource as
    ''' OnResizeItemClick but its own kind.
    ''' </summary>
    Private Sub OnResizeSmallClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim lastIndex As Int64

        lastIndex = GetArrayUpperBound(_documentModel.Items, 1)
        _documentModel.Items = CType(CopyArrayContents(_documentModel.Items, New Application2.AppState.ImportItem(CInt(lastIndex + 1)) {}), Application2.AppState.ImportItem())
        _documentModel.Items(lastIndex + 1).Label = New Global.Models.ResizableLabel()
        _documentModel.Items(lastIndex + 1).Kind = CStr(FetchResource(61890))
        _documentModel.Items(lastIndex + 1).IsActive = True
        SetControlLeft(_documentModel.Items(lastIndex + 1).Label, 2)
        SetControlTop(_documentModel.Items(lastIndex + 1).Label, 2)
        SetBackColor(_documentModel.Items(lastIndex + 1).Label, GetPeruColor())
        SetSize(_documentModel.Items(lastIndex + 1).Label, New Size(100, 100))
        SetLabelText(_documentModel.Items(lastIndex + 1).Label, FetchResource(61870))
        AddControl(GetControls(GetContentPanel(Me)), _documentModel.Items(lastIndex + 1).Label)
        SetLabelAutoSize(_documentModel.Items(lastIndex + 1).Label, False)
        _documentModel.Items(lastIndex + 1).Label._lateTarget = Me

    End Sub

End Class
End Namespace
