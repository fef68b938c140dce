' Filters keystrokes for TextBox6 and TextBox7, and refills ComboBox9 from DataLayer.DataAccess16.
' Most of the file is shared wrappers that take Object, cast it with CType and then read or write
' one form field, control property, PngButton setting or event-hub handler. The two KeyPress
' handlers make every call through these wrappers (GetKeyPressChar, CompareStrings,
' LookupResource, SetKeyPressHandled), so a wrapper's cast rules apply to them too. A target of
' the wrong type throws InvalidCastException, and a Nothing target fails with
' NullReferenceException when its member is used.
Namespace Dialogs
Partial Friend Class OptionsForm
    Inherits App.Forms9.SkinForm

    ''' <summary>
    ''' Lets digits, backspace and one copy of the character from resource 24754 into TextBox6; that
    ''' character is refused while the box is empty. A key is swallowed by setting Handled to True.
    ''' For example, with text "4" the marker key passes and a second marker key is then refused.
    ''' </summary>
    Private Sub HandleEditorKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim isAllowed, isBlocked As Boolean
        ' VB's Or does not short-circuit, so all three tests run. ChrW(8) is backspace, and the
        ' False argument makes the comparison binary and case-sensitive.
        isAllowed = IsDigitChar(GetKeyPressChar(e)) Or GetKeyPressChar(e) = ChrW(8) Or CompareStrings(FormatChar(GetKeyPressChar(e)), LookupResource(24754), False) = 0

        If Not isAllowed Then
            ' Any other character, letters included, is dropped before it reaches the box.
            SetKeyPressHandled(e, True)
        Else
            ' InStr is 1-based and returns 0 when the text is not found, so any result above 0
            ' means the marker is already in the text. And does not short-circuit, so the search
            ' runs even for digit keys.
            isBlocked = CompareStrings(FormatChar(GetKeyPressChar(e)), LookupResource(24754), False) = 0 And FindSubstring(GetTextBoxText(GetTextBox6(Me)), LookupResource(24754), CompareMethod.Binary) > 0
            If isBlocked Then
                SetKeyPressHandled(e, True)
            Else
                ' This point is reached only when the marker is not yet present, so this test now
                ' picks out the first marker keystroke.
                isBlocked = CompareStrings(FormatChar(GetKeyPressChar(e)), LookupResource(24754), False) = 0
                If isBlocked Then
                    ' The first marker is accepted only if the box already has text. With "" it is
                    ' refused; with "25" it is accepted.
                    isAllowed = GetStringLength(GetTextBoxText(GetTextBox6(Me))) > 0
                    If isAllowed Then
                        SetKeyPressHandled(e, False)
                    Else
                        SetKeyPressHandled(e, True)
                    End If
                Else
                    ' Digits and backspace are refused only when the whole current text and the
                    ' key both equal resource 4322 under binary comparison; every other digit or
                    ' backspace gets through.
                    isBlocked = CompareStrings(GetTextBoxText(GetTextBox6(Me)), LookupResource(4322), False) = 0 And CompareStrings(FormatChar(GetKeyPressChar(e)), LookupResource(4322), False) = 0
                    If isBlocked Then
                        SetKeyPressHandled(e, True)
                    Else
                        SetKeyPressHandled(e, False)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as HandleEditorKeyPress, but to TextBox7, so a change to either
    ''' handler has to be made in both.
    ''' </summary>
    Private Sub HandleKeyPressFilter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim isAllowed, isBlocked As Boolean
        isAllowed = IsDigitChar(GetKeyPressChar(e)) Or GetKeyPressChar(e) = ChrW(8) Or CompareStrings(FormatChar(GetKeyPressChar(e)), LookupResource(24754), False) = 0

        If Not isAllowed Then
            SetKeyPressHandled(e, True)
        Else
            isBlocked = CompareStrings(FormatChar(GetKeyPressChar(e)), LookupResource(24754), False) = 0 And FindSubstring(GetTextBoxText(GetTextBox7(Me)), LookupResource(24754), CompareMethod.Binary) > 0
            If isBlocked Then
                SetKeyPressHandled(e, True)
            Else
                isBlocked = CompareStrings(FormatChar(GetKeyPressChar(e)), LookupResource(24754), False) = 0
                If isBlocked Then
                    isAllowed = GetStringLength(GetTextBoxText(GetTextBox7(Me))) > 0
                    If isAllowed Then
                        SetKeyPressHandled(e, False)
                    Else
                        SetKeyPressHandled(e, True)
                    End If
                Else
                    isBlocked = CompareStrings(GetTextBoxText(GetTextBox7(Me)), LookupResource(4322), False) = 0 And CompareStrings(FormatChar(GetKeyPressChar(e)), LookupResource(4322), False) = 0
                    If isBlocked Then
                        SetKeyPressHandled(e, True)
                    Else
                        SetKeyPressHandled(e, False)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the ComboBox9 dropdown, which holds a ComboBox, from DataAccess16 each time the event
    ''' fires.
    ''' </summary>
    Private Sub FillFromStringArray(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim found As Boolean
        Dim values() As String = Nothing

        ' The items are cleared before the read, so when the read reports no data the list is left
        ' empty rather than keeping old entries.
        ClearComboBoxItems(GetComboBoxItems(GetTextBox9(Me)))
        ' values is only indexed when ReadRowValues returns True.
        found = DataLayer.DataAccess16.ReadRowValues(values)

        If found Then
            ' The loop bounds come from UBound on dimension 1. A three-element array gives indexes
            ' 0 to 2, and a zero-length array gives -1, so no items are added.
            For index As Long = 0 To GetArrayUpperBound(values, 1)
                AddComboBoxItem(GetComboBoxItems(GetTextBox9(Me)), values(index))
            Next
        End If
    End Sub

    Friend Shared Sub ResetSharedState()
        ' Passes straight to Startup2.Bootstrapper.Initialize.
        Startup2.Bootstrapper.Initialize()
    End Sub

    Friend Shared Function GetTrue() As Boolean
        Return True
    End Function

    Friend Shared Function GetFalse() As Boolean
        Return False
    End Function

    Friend Shared Function GetWeakListCount(ByVal e As Object) As Integer
        ' Throws InvalidCastException unless e is a List(Of WeakReference); GetWeakListCapacity
        ' and the other weak-list wrappers follow the same rule.
        Return CType(e, List(Of WeakReference)).Count
    End Function

    Friend Shared Function GetWeakListCapacity(ByVal e As Object) As Integer
        Return CType(e, List(Of WeakReference)).Capacity
    End Function

    Friend Shared Function IsWeakReferenceAlive(ByVal e As Object) As Boolean
        ' IsAlive becomes False once the target has been collected. A True result can go out of
        ' date straight away, because collection may run at any moment.
        Return CType(e, WeakReference).IsAlive
    End Function

    Friend Shared Sub RemoveWeakRange(ByVal e As Object, ByVal o As Integer, ByVal count As Integer)
        ' RemoveRange throws when o or count is negative or o + count exceeds Count. With Count 5,
        ' (3, 2) removes the last two and (4, 2) throws.
        CType(e, List(Of WeakReference)).RemoveRange(o, count)
    End Sub

    Friend Shared Sub SetWeakListCapacity(ByVal e As Object, ByVal o As Integer)
        ' A capacity below Count throws ArgumentOutOfRangeException; setting it equal to Count
        ' trims the spare slots.
        CType(e, List(Of WeakReference)).Capacity = o
    End Sub

    Friend Shared Function ToObjectValue(ByVal e As Object) As Object
        ' Returns its argument unchanged; a value type passed in arrives here already boxed as
        ' Object.
        Return e
    End Function

    Friend Shared Sub ExitMonitorLock(ByVal e As Object)
        ' Monitor.Exit must run on the thread that entered the lock on the same object, otherwise
        ' SynchronizationLockException is thrown.
        Threading.Monitor.Exit(e)
    End Sub

    Friend Shared Sub DisposeObject(ByVal e As Object)
        ' Throws InvalidCastException when e does not implement IDisposable.
        CType(e, IDisposable).Dispose()
    End Sub

    Friend Shared Sub DisposeForm(ByVal e As Object, ByVal o As Boolean)
        ' Calls the Dispose(Boolean) overload, which is reachable because this code is inside the
        ' class. True selects the path of the standard dispose pattern that releases managed
        ' resources.
        CType(e, OptionsForm).Dispose(o)
    End Sub

    Friend Shared Sub SetFirstPanel(ByVal e As Object, ByVal o As Object)
        ' Like every Set wrapper below, this casts both arguments. A Nothing value for o assigns
        ' Nothing to the field, while a control of another type throws InvalidCastException.
        CType(e, OptionsForm).Panel1 = CType(o, App.Controls.TrackingPanel)
    End Sub

    Friend Shared Sub SetSecondPanel(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Panel2 = CType(o, App.Controls.TrackingPanel)
    End Sub

    Friend Shared Sub SetPngButton(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).PngButton1 = CType(o, Buttons.PngButton)
    End Sub

    Friend Shared Sub SetLabelSix(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label6 = CType(o, Label)
    End Sub

    Friend Shared Sub AttachContextMenu(ByVal e As Object, ByVal o As Object)
        ' Stores into ContextMenuStrip1 through SetContextMenu; GetBaseContainer reads the same
        ' field back.
        CType(e, OptionsForm).SetContextMenu(CType(o, ContextMenuStrip))
    End Sub

    Friend Shared Sub SetCutItem(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).CutToolStripMenuItem = CType(o, ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetCopyItem(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).CopyToolStripMenuItem = CType(o, ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetPasteItem(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).PasteToolStripMenuItem = CType(o, ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetMenuDivider(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).ToolStripSeparator1 = CType(o, ToolStripSeparator)
    End Sub

    Friend Shared Sub SetSelectAllItem(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).SelectAllToolStripMenuItem = CType(o, ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetDeleteItem(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).DeleteToolStripMenuItem = CType(o, ToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' DateTimePicker1, DateTimePicker2 and DateTimePicker18 hold DateTimePicker controls, and ComboBox5, ComboBox9 and
    ''' ComboBox17 hold ComboBox controls; the other TextBox fields hold TextBox. Passing the wrong
    ''' control type throws InvalidCastException.
    ''' </summary>
    Friend Shared Sub SetDateField(ByVal e As Object, ByVal o As Object)
        ' Assigns DateTimePicker1 only; DateTimePicker2 and DateTimePicker18 have their own
        ' setters.
        CType(e, OptionsForm).DateTimePicker1 = CType(o, DateTimePicker)
    End Sub

    Friend Shared Sub SetLabelTwo(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label2 = CType(o, Label)
    End Sub

    Friend Shared Sub SetComboSeventeen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).ComboBox17 = CType(o, ComboBox)
    End Sub

    Friend Shared Sub SetComboNine(ByVal e As Object, ByVal o As Object)
        ' ComboBox9 is the list that FillFromStringArray clears and refills.
        CType(e, OptionsForm).ComboBox9 = CType(o, ComboBox)
    End Sub

    Friend Shared Sub SetComboFive(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).ComboBox5 = CType(o, ComboBox)
    End Sub

    Friend Shared Sub SetDatePickerEighteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).DateTimePicker18 = CType(o, DateTimePicker)
    End Sub

    Friend Shared Sub SetDatePickerTwo(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).DateTimePicker2 = CType(o, DateTimePicker)
    End Sub

    Friend Shared Sub SetTextTwenty(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox20 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextNineteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox19 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextSixteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox16 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextFifteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox15 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextFourteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox14 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextThirteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox13 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextTwelve(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox12 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextEleven(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox11 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextTen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox10 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextEight(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox8 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextSeven(ByVal e As Object, ByVal o As Object)
        ' TextBox7 is the box checked by HandleKeyPressFilter.
        CType(e, OptionsForm).TextBox7 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextSix(ByVal e As Object, ByVal o As Object)
        ' TextBox6 is the box checked by HandleEditorKeyPress.
        CType(e, OptionsForm).TextBox6 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextFour(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox4 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetTextThree(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).TextBox3 = CType(o, TextBox)
    End Sub

    Friend Shared Sub SetLabelTwentyThree(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label23 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelSeven(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label7 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelTwentyTwo(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label22 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelTwelve(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label12 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelTwentyOne(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label21 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelFour(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label4 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelEleven(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label11 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelNineteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label19 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelOne(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label1 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelEighteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label18 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelTen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label10 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelSeventeen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label17 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelThree(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label3 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelFifteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label15 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelNine(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label9 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelFourteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label14 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelFive(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label5 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelThirteen(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label13 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabelEight(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Label8 = CType(o, Label)
    End Sub

    Friend Shared Sub SetButtonTwo(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Button2 = CType(o, Button)
    End Sub

    Friend Shared Sub SetButtonOne(ByVal e As Object, ByVal o As Object)
        CType(e, OptionsForm).Button1 = CType(o, Button)
    End Sub

    Friend Shared Function GetFirstPanel(ByVal e As Object) As Object
        ' Getters return Object, so callers cast again before use, as SetDock or AddControl do.
        Return CType(e, OptionsForm).Panel1
    End Function

    Friend Shared Sub SuspendControlLayout(ByVal e As Object)
        ' Layout stays suspended until ResumeLayout is called on the same control; size and
        ' position changes made in between are applied together at that call.
        CType(e, Control).SuspendLayout()
    End Sub

    Friend Shared Function GetSecondPanel(ByVal e As Object) As Object
        Return CType(e, OptionsForm).Panel2
    End Function

    Friend Shared Function GetBaseContainer(ByVal e As Object) As Object
        ' Returns ContextMenuStrip1, the value stored by AttachContextMenu.
        Return CType(e, OptionsForm).GetContextMenu()
    End Function

    Friend Shared Function GetBackgroundTwo() As Object
        Return Localization2.LocalizedResources.Background2
    End Function

    Friend Shared Sub SetBackgroundImage(ByVal e As Object, ByVal o As Object)
        ' A Nothing value removes the background image.
        CType(e, Control).BackgroundImage = CType(o, Image)
    End Sub

    Friend Shared Function GetControls(ByVal e As Object) As Object
        Return CType(e, Control).Controls
    End Function

    Friend Shared Function GetLabelSix(ByVal e As Object) As Object
        Return CType(e, OptionsForm).Label6
    End Function

    Friend Shared Sub AddControl(ByVal e As Object, ByVal o As Object)
        ' e must be a ControlCollection such as the one GetControls returns. Adding a control that
        ' already has a parent moves it into this collection.
        CType(e, Control.ControlCollection).Add(CType(o, Control))
    End Sub

    Friend Shared Function GetPngButton(ByVal e As Object) As Object
        Return CType(e, OptionsForm).PngButton1
    End Function

    Friend Shared Sub SetDock(ByVal e As Object, ByVal o As DockStyle)
        ' Any style other than None lets the parent's layout override Location and Size.
        CType(e, Control).Dock = o
    End Sub

    Friend Shared Sub SetLocation(ByVal e As Object, ByVal o As Point)
        CType(e, Control).Location = o
    End Sub

    Friend Shared Function LookupResource(ByVal e As Integer) As Object
        ' Returns Object. The key filters pass the result through CompareStrings and
        ' FindSubstring, which apply CStr to it.
        Return Localization3.ResourceLookup.GetString(e)
    End Function

    Friend Shared Sub SetName(ByVal e As Object, ByVal o As Object)
        ' CStr converts o, so a non-string value has to be convertible to String.
        CType(e, Control).Name = CStr(o)
    End Sub

    Friend Shared Sub SetSize(ByVal e As Object, ByVal o As Size)
        CType(e, Control).Size = o
    End Sub

    Friend Shared Sub SetTabIndex(ByVal e As Object, ByVal o As Integer)
        CType(e, Control).TabIndex = o
    End Sub

    Friend Shared Function MakeColorArgb(ByVal e As Integer, ByVal o As Integer, ByVal blue As Integer) As Drawing.Color
        ' Color.FromArgb takes red, green and blue here, with alpha fixed at 255. Each value must
        ' be 0–255, otherwise ArgumentException is thrown; (255, 128, 0) gives an opaque orange.
        Return Drawing.Color.FromArgb(e, o, blue)
    End Function

    Friend Shared Sub SetBackColor(ByVal e As Object, ByVal o As Drawing.Color)
        ' A Control rejects a transparent color with ArgumentException unless its style supports a
        ' transparent back color.
        CType(e, Control).BackColor = o
    End Sub

    Friend Shared Function GetButtonTwo(ByVal e As Object) As Object
        Return CType(e, OptionsForm).Button2
    End Function

    Friend Shared Function GetButtonOne(ByVal e As Object) As Object
        Return CType(e, OptionsForm).Button1
    End Function

    Friend Shared Sub SetAnchor(ByVal e As Object, ByVal o As AnchorStyles)
        CType(e, Control).Anchor = o
    End Sub

    Friend Shared Function GetTransparentColor() As Drawing.Color
        Return Color.Transparent
    End Function

    Friend Shared Function GetPrimaryImage() As Object
        Return Localization2.LocalizedResources.ResourceBitmap17()
    End Function

    Friend Shared Function GetSecondaryImage() As Object
        Return Localization2.LocalizedResources.ResourceBitmap19()
    End Function

    Friend Shared Sub SetPngImage(ByVal e As Object, ByVal o As Object)
        ' The target must be a Buttons.PngButton; the other PngButton setters cast the same way.
        CType(e, Buttons.PngButton).buttonDownImage = CType(o, Image)
    End Sub

    Friend Shared Sub SetPngText(ByVal e As Object, ByVal o As Object)
        CType(e, Buttons.PngButton).buttonText = CStr(o)
    End Sub

    Friend Shared Function GetTertiaryImage() As Object
        Return Localization2.LocalizedResources.ResourceBitmap18()
    End Function

    ''' <summary>
    ''' The image goes to buttonEnterImage.
    ''' </summary>
    Friend Shared Sub SetPngHoverImage(ByVal e As Object, ByVal o As Object)
        CType(e, Buttons.PngButton).buttonEnterImage = CType(o, Image)
    End Sub

    ''' <summary>
    ''' The value goes to buttonTransparent.
    ''' </summary>
    Friend Shared Sub SetPngOpacity(ByVal e As Object, ByVal o As Integer)
        CType(e, Buttons.PngButton).buttonTransparent = o
    End Sub

    Friend Shared Function GetWhiteColor() As Color
        Return Color.White
    End Function

    Friend Shared Sub SetPngTint(ByVal e As Object, ByVal o As Color)
        CType(e, Buttons.PngButton).buttonBackColor = o
    End Sub

    Friend Shared Sub SetPngNormalImage(ByVal e As Object, ByVal o As Object)
        CType(e, Buttons.PngButton).buttonNormalImage = CType(o, Image)
    End Sub

    Friend Shared Sub SetAutoSize(ByVal e As Object, ByVal o As Boolean)
        ' Unlike the Control setters, this cast requires a Label.
        CType(e, Label).AutoSize = o
    End Sub

    Friend Shared Sub SetFont(ByVal e As Object, ByVal o As Object)
        ' Assigning Nothing makes the control use its parent's font again.
        CType(e, Control).Font = CType(o, Font)
    End Sub

    Friend Shared Sub SetForeColor(ByVal e As Object, ByVal o As Color)
        CType(e, Control).ForeColor = o
    End Sub

    Friend Shared Sub InvokeFirstStep(ByVal e As Object)
        ' Passes straight to DragWindow on the form.
        CType(e, OptionsForm).DragWindow()
    End Sub

    Friend Shared Sub AddChangedListener(ByVal e As Object, ByVal o As Object)
        ' o must be an EventHub.ProgressHandler delegate. Removing it later through
        ' RemoveChangedListener passes the same handler to RemoveProgressHandler.
        CType(e, Global.Events.EventHub).AddProgressHandler(CType(o, Global.Events.EventHub.ProgressHandler))
    End Sub

    Friend Shared Sub RemoveChangedListener(ByVal e As Object, ByVal o As Object)
        CType(e, Global.Events.EventHub).RemoveProgressHandler(CType(o, Global.Events.EventHub.ProgressHandler))
    End Sub

    Friend Shared Sub AddErrorListener(ByVal e As Object, ByVal o As Object)
        ' o must be an EventHub.StringEventHandler delegate, the type RemoveErrorListener casts to
        ' as well.
        CType(e, Global.Events.EventHub).AddStatusHandler(CType(o, Global.Events.EventHub.StringEventHandler))
    End Sub

    Friend Shared Sub RemoveErrorListener(ByVal e As Object, ByVal o As Object)
        CType(e, Global.Events.EventHub).RemoveStatusHandler(CType(o, Global.Events.EventHub.StringEventHandler))
    End Sub

    Friend Shared Sub RunPreviewStep(ByVal e As Object)
        ' Calls ResetPendingState.
        CType(e, OptionsForm).ResetPendingState()
    End Sub

    Friend Shared Sub RunCommitStep(ByVal e As Object)
        ' Calls ClearPendingState.
        CType(e, OptionsForm).ClearPendingState()
    End Sub

    Friend Shared Sub ApplyEditRequest(ByVal e As Object, ByVal o As Object)
        ' o must be an App.Models.TimingState or Nothing; anything else throws
        ' InvalidCastException.
        CType(e, OptionsForm).ApplyRecord(CType(o, App.Models.TimingState))
    End Sub

    Friend Shared Sub ResetState(ByVal e As Object)
        ' Calls SaveRecord.
        CType(e, OptionsForm).SaveRecord()
    End Sub

    Friend Shared Function FormatDouble(ByVal e As Double) As String
        ' CStr formats the Double with the current culture's settings.
        Return CStr(e)
    End Function

    Friend Shared Function ParseNumber(ByVal e As String) As Double
        ' Val reads only the leading numeric part and always treats a period as the decimal point.
        ' For example, "12.5kg" gives 12.5 and "abc" gives 0.
        Return Val(e)
    End Function

    Friend Shared Sub SendKeysText(ByVal e As Object)
        ' SendKeys treats +, ^, %, ~ and braces as key codes, so literal text that contains them
        ' is not typed as written.
        SendKeys.Send(CStr(e))
    End Sub

    Friend Shared Function IsDigitChar(ByVal e As Char) As Boolean
        ' Char.IsDigit accepts any Unicode decimal digit, not only 0–9.
        Return Char.IsDigit(e)
    End Function

    Friend Shared Function GetKeyPressChar(ByVal e As Object) As Char
        Return CType(e, KeyPressEventArgs).KeyChar
    End Function

    Friend Shared Function CompareStrings(ByVal e As Object, ByVal o As Object, ByVal textCompare As Boolean) As Integer
        ' Returns -1, 0 or 1. False selects binary comparison, and VB treats Nothing as an empty
        ' string here.
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(e), CStr(o), textCompare)
    End Function

    Friend Shared Function FormatChar(ByVal e As Char) As String
        Return CStr(e)
    End Function

    Friend Shared Sub SetKeyPressHandled(ByVal e As Object, ByVal o As Boolean)
        ' True stops the character from reaching the control; False lets it through.
        CType(e, KeyPressEventArgs).Handled = o
    End Sub

    Friend Shared Function FindSubstring(ByVal e As String, ByVal o As Object, ByVal compare As CompareMethod) As Integer
        ' Returns a 1-based position, or 0 when o is not found in e.
        Return InStr(e, CStr(o), compare)
    End Function

    Friend Shared Function GetTextBoxText(ByVal e As Object) As String
        Return CType(e, Control).Text
    End Function

    Friend Shared Function GetStringLength(ByVal e As String) As Integer
        ' Len returns 0 for Nothing as well as for an empty string.
        Return Len(e)
    End Function

    Friend Shared Function GetTextBox6(ByVal e As Object) As Object
        Return CType(e, OptionsForm).TextBox6
    End Function

    Friend Shared Function GetTextBox7(ByVal e As Object) As Object
        Return CType(e, OptionsForm).TextBox7
    End Function

    Friend Shared Function GetTextBox9(ByVal e As Object) As Object
        ' Returns ComboBox9, not a TextBox.
        Return CType(e, OptionsForm).ComboBox9
    End Function

    Friend Shared Function GetComboBoxItems(ByVal e As Object) As Object
        Return CType(e, ComboBox).Items
    End Function

    Friend Shared Sub ClearComboBoxItems(ByVal e As Object)
        ' Clears every item in one call, before FillFromStringArray adds the new ones.
        CType(e, ComboBox.ObjectCollection).Clear()
    End Sub

    Friend Shared Sub AddComboBoxItem(ByVal e As Object, ByVal o As Object)
        CType(e, ComboBox.ObjectCollection).Add(o)
    End Sub

    Friend Shared Function GetArrayUpperBound(ByVal e As Object, ByVal o As Integer) As Integer
        ' o is a 1-based dimension number, so 1 means the first dimension.
        Return UBound(CType(e, Array), o)
    End Function

    Friend Sub SetContextMenu(ByVal e As ContextMenuStrip)
        ' ContextMenuStrip1 is only reached from the shared wrappers through this method and
        ' GetContextMenu.
        ContextMenuStrip1 = e
    End Sub

    Friend Function GetContextMenu() As ContextMenuStrip
        Return ContextMenuStrip1
    End Function

End Class
End Namespace
