' Moves a document's items between the model array and live resizable label controls on the form's
' content panel. LoadItems reads each active item's label back into the model and returns a state
' holding the panel size and only the items that survived. BindControls goes the other way: it
' creates one label for each active item that has stored text or an image. ResetRows disposes
' those labels and shrinks the array back to its placeholder slot. All three use the item array
' from index 1, with slot 0 left unused, and share the _dragging flag and the point reset with the
' rest of the form.
Namespace App.Editor
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' Writes back into _documentModel as well as building the result, so any item it
        ''' deactivates here is also skipped by a later BindControls.
        ''' </summary>
        Private Function LoadItems() As Application2.AppState.ControlState
            Dim result As Application2.AppState.ControlState
            Dim upper As Long
            ' Starts with only slot 0, so UBound is 0 and the first appended item lands at index
            ' 1, matching the 1-based loops elsewhere.
            ReDim result.Items(0)
            result.PanelSize = GetControlSize(GetContentPanel(Me))
            ' If the model holds only its placeholder slot, the loop body never runs and the
            ' result carries just the panel size.
            For i As Integer = 1 To UBound(_documentModel.Items)
                If _documentModel.Items(i).IsActive Then
                    Select Case _documentModel.Items(i).Kind
                        ' Items of this first kind stay active and are copied unchanged, without
                        ' reading any control.
                        Case CStr(FetchResource(61926))
                        Case CStr(FetchResource(61794))
                            ' An item with no label is marked inactive, so it is dropped from the
                            ' result and from later binding.
                            If _documentModel.Items(i).Label IsNot Nothing Then
                                ' A failure while reading one label drops only that item, and the
                                ' rest of the save goes on.
                                Try
                                    _documentModel.Items(i).Content = CStr(GetLabelText(_documentModel.Items(i).Label))
                                    _documentModel.Items(i).Location = GetControlLocation(_documentModel.Items(i).Label)
                                    _documentModel.Items(i).Size = GetControlSize(_documentModel.Items(i).Label)
                                    _documentModel.Items(i).Font = CType(GetControlFont(_documentModel.Items(i).Label), System.Drawing.Font)
                                Catch ex As Exception
                                    _documentModel.Items(i).IsActive = False
                                End Try
                            Else
                                _documentModel.Items(i).IsActive = False
                            End If
                        ' These two kinds keep the label text in Text rather than Content and
                        ' store no font.
                        Case CStr(FetchResource(61858))
                            If _documentModel.Items(i).Label IsNot Nothing Then
                                Try
                                    _documentModel.Items(i).Text = CStr(GetLabelText(_documentModel.Items(i).Label))
                                    _documentModel.Items(i).Location = GetControlLocation(_documentModel.Items(i).Label)
                                    _documentModel.Items(i).Size = GetControlSize(_documentModel.Items(i).Label)
                                Catch ex As Exception
                                    _documentModel.Items(i).IsActive = False
                                End Try
                            Else
                                _documentModel.Items(i).IsActive = False
                            End If
                        Case CStr(FetchResource(61890))
                            If _documentModel.Items(i).Label IsNot Nothing Then
                                Try
                                    _documentModel.Items(i).Text = CStr(GetLabelText(_documentModel.Items(i).Label))
                                    _documentModel.Items(i).Location = GetControlLocation(_documentModel.Items(i).Label)
                                    _documentModel.Items(i).Size = GetControlSize(_documentModel.Items(i).Label)
                                Catch ex As Exception
                                    _documentModel.Items(i).IsActive = False
                                End Try
                            Else
                                _documentModel.Items(i).IsActive = False
                            End If
                        ' This kind keeps its text in Text but, unlike the previous two, also
                        ' saves the font.
                        Case CStr(FetchResource(61826))
                            If _documentModel.Items(i).Label IsNot Nothing Then
                                Try
                                    _documentModel.Items(i).Text = CStr(GetLabelText(_documentModel.Items(i).Label))
                                    _documentModel.Items(i).Location = GetControlLocation(_documentModel.Items(i).Label)
                                    _documentModel.Items(i).Size = GetControlSize(_documentModel.Items(i).Label)
                                    _documentModel.Items(i).Font = CType(GetControlFont(_documentModel.Items(i).Label), System.Drawing.Font)
                                Catch ex As Exception
                                    _documentModel.Items(i).IsActive = False
                                End Try
                            Else
                                _documentModel.Items(i).IsActive = False
                            End If
                        ' The image kind keeps both the caption in Content and the label's
                        ' picture.
                        Case CStr(FetchResource(61902))
                            If _documentModel.Items(i).Label IsNot Nothing Then
                                Try
                                    _documentModel.Items(i).Content = CStr(GetLabelText(_documentModel.Items(i).Label))
                                    _documentModel.Items(i).Image = CType(GetLabelImage(_documentModel.Items(i).Label), System.Drawing.Image)
                                    _documentModel.Items(i).Location = GetControlLocation(_documentModel.Items(i).Label)
                                    _documentModel.Items(i).Size = GetControlSize(_documentModel.Items(i).Label)
                                Catch ex As Exception
                                    _documentModel.Items(i).IsActive = False
                                End Try
                            Else
                                _documentModel.Items(i).IsActive = False
                            End If
                        ' Unknown kinds are deactivated in the model, so BindControls skips them
                        ' too.
                        Case Else
                            _documentModel.Items(i).IsActive = False
                    End Select
                    ' Appends one slot at a time. With two surviving items, the first sees upper
                    ' 0, grows the array to 1 and is stored at 1; the second sees upper 1 and is
                    ' stored at 2.
                    If _documentModel.Items(i).IsActive Then
                        upper = UBound(result.Items)
                        ReDim Preserve result.Items(upper + 1)
                        result.Items(upper + 1) = _documentModel.Items(i)
                    End If
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' The close phase and the surface reset run only on OK, and in that order; on cancel
        ''' nothing changes. Using disposes the dialog on either path.
        ''' </summary>
        Private Sub ShowEditDialog()
            Using dialog As New Dialogs3.PromptForm(CStr(FetchResource(61934)), CStr(FetchResource(16034)))
            If ShowFormDialog(dialog) = System.Windows.Forms.DialogResult.OK Then
                InvokeClosePhase(Me)
                InvokeSurfaceReset(Me)
            End If
            End Using
        End Sub

        ''' <summary>
        ''' Only active items with a label have a control to dispose, but the ReDim below discards
        ''' every entry regardless.
        ''' </summary>
        Private Sub ResetRows()
            For i As Integer = 1 To UBound(_documentModel.Items)
                If _documentModel.Items(i).IsActive Then
                    If _documentModel.Items(i).Label IsNot Nothing Then
                        DisposeComponent(_documentModel.Items(i).Label)
                        ' Clearing the reference keeps the item from pointing at a disposed
                        ' control.
                        _documentModel.Items(i).Label = Nothing
                        _documentModel.Items(i).IsActive = False
                    End If
                End If
            Next
            ' ReDim without Preserve leaves a single fresh placeholder slot 0.
            ReDim _documentModel.Items(0)
            ' Ends in the same drag and origin state as BindControls, so a reset surface behaves
            ' like a freshly bound one.
            _dragging = False
            InvokeSetPoint(Me, New Point(0, 0))
        End Sub

        Private Sub OnFormShown(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        ''' <summary>
        ''' Sizes the panel from the model first, then builds labels in item order. The kind of an
        ''' item selects both which stored field must be non-empty and the label's background
        ''' colour.
        ''' </summary>
        Private Sub BindControls()
            ' An exception stops binding the remaining items. Labels already created stay on the
            ' panel, and the drag state is still reset after the Try block.
            Try
                SetSize(GetContentPanel(Me), _documentModel.PanelSize)
                For i As Integer = 1 To UBound(_documentModel.Items)
                    If _documentModel.Items(i).IsActive Then
                        Select Case _documentModel.Items(i).Kind
                            ' The first kind gets no control, as in LoadItems.
                            Case CStr(FetchResource(61926))
                            Case CStr(FetchResource(61794))
                                ' An item with empty Content stays active but gets no label here.
                                ' If its Label is still Nothing, the next LoadItems deactivates
                                ' it.
                                If _documentModel.Items(i).Content <> "" Then
                                    _documentModel.Items(i).Label = New Global.Models.ResizableLabel()
                                    SetBackColor(_documentModel.Items(i).Label, GetBeigeColor())
                                    AddControl(GetControls(GetContentPanel(Me)), _documentModel.Items(i).Label)
                                    ' Auto-sizing is switched off before the text and size are
                                    ' applied, so the stored Size is what the label keeps.
                                    SetLabelAutoSize(_documentModel.Items(i).Label, False)
                                    ' Gives the new label a reference back to this form.
                                    _documentModel.Items(i).Label._lateTarget = Me
                                    SetLabelText(_documentModel.Items(i).Label, _documentModel.Items(i).Content)
                                    SetLocation(_documentModel.Items(i).Label, _documentModel.Items(i).Location)
                                    SetSize(_documentModel.Items(i).Label, _documentModel.Items(i).Size)
                                    SetControlFont(_documentModel.Items(i).Label, _documentModel.Items(i).Font)
                                End If
                            ' Green for this kind; the next kind uses pink, and the image kind
                            ' below uses pink as well.
                            Case CStr(FetchResource(61858))
                                If _documentModel.Items(i).Text <> "" Then
                                    _documentModel.Items(i).Label = New Global.Models.ResizableLabel()
                                    SetBackColor(_documentModel.Items(i).Label, GetGreenColor())
                                    AddControl(GetControls(GetContentPanel(Me)), _documentModel.Items(i).Label)
                                    SetLabelAutoSize(_documentModel.Items(i).Label, False)
                                    _documentModel.Items(i).Label._lateTarget = Me
                                    SetLabelText(_documentModel.Items(i).Label, _documentModel.Items(i).Text)
                                    SetLocation(_documentModel.Items(i).Label, _documentModel.Items(i).Location)
                                    SetSize(_documentModel.Items(i).Label, _documentModel.Items(i).Size)
                                End If
                            Case CStr(FetchResource(61890))
                                If _documentModel.Items(i).Text <> "" Then
                                    _documentModel.Items(i).Label = New Global.Models.ResizableLabel()
                                    SetBackColor(_documentModel.Items(i).Label, GetPinkColor())
                                    AddControl(GetControls(GetContentPanel(Me)), _documentModel.Items(i).Label)
                                    SetLabelAutoSize(_documentModel.Items(i).Label, False)
                                    _documentModel.Items(i).Label._lateTarget = Me
                                    SetLabelText(_documentModel.Items(i).Label, _documentModel.Items(i).Text)
                                    SetLocation(_documentModel.Items(i).Label, _documentModel.Items(i).Location)
                                    SetSize(_documentModel.Items(i).Label, _documentModel.Items(i).Size)
                                End If
                            ' Cornflower for this kind, the only Text-based kind whose saved font
                            ' is reapplied, matching what LoadItems stores for it.
                            Case CStr(FetchResource(61826))
                                If _documentModel.Items(i).Text <> "" Then
                                    _documentModel.Items(i).Label = New Global.Models.ResizableLabel()
                                    SetBackColor(_documentModel.Items(i).Label, GetCornflowerColor())
                                    AddControl(GetControls(GetContentPanel(Me)), _documentModel.Items(i).Label)
                                    SetLabelAutoSize(_documentModel.Items(i).Label, False)
                                    _documentModel.Items(i).Label._lateTarget = Me
                                    SetLabelText(_documentModel.Items(i).Label, _documentModel.Items(i).Text)
                                    SetLocation(_documentModel.Items(i).Label, _documentModel.Items(i).Location)
                                    SetSize(_documentModel.Items(i).Label, _documentModel.Items(i).Size)
                                    SetControlFont(_documentModel.Items(i).Label, _documentModel.Items(i).Font)
                                End If
                            Case CStr(FetchResource(61902))
                                ' The image kind is bound only when a picture exists; an empty
                                ' caption does not prevent it.
                                If _documentModel.Items(i).Image IsNot Nothing Then
                                    _documentModel.Items(i).Label = New Global.Models.ResizableLabel()
                                    SetBackColor(_documentModel.Items(i).Label, GetPinkColor())
                                    AddControl(GetControls(GetContentPanel(Me)), _documentModel.Items(i).Label)
                                    SetLabelAutoSize(_documentModel.Items(i).Label, False)
                                    _documentModel.Items(i).Label._lateTarget = Me
                                    SetLabelText(_documentModel.Items(i).Label, _documentModel.Items(i).Content)
                                    SetLabelImage(_documentModel.Items(i).Label, _documentModel.Items(i).Image)
                                    SetLocation(_documentModel.Items(i).Label, _documentModel.Items(i).Location)
                                    SetSize(_documentModel.Items(i).Label, _documentModel.Items(i).Size)
                                End If
                            ' Unknown kinds are deactivated here as well, matching LoadItems.
                            Case Else
                                _documentModel.Items(i).IsActive = False
                        End Select
                    End If
                Next
            Catch ex As Exception
            End Try
            _dragging = False
            InvokeSetPoint(Me, New Point(0, 0))
        End Sub

        ''' <summary>
        ''' Runs the cleanup, then clears the stored path and shows that empty path in the status
        ''' strip label, so the label and _currentPath agree.
        ''' </summary>
        Private Sub OnStatusChanged(ByVal sender As Object, ByVal e As EventArgs)
            InvokeCleanup(Me)
            _currentPath = ""
            SetToolStripItemText(GetStatusStripLabel(Me), _currentPath)
        End Sub
    End Class
End Namespace
