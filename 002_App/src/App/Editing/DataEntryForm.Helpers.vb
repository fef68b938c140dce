' Holds the form's keystroke filters, its notice senders and its background-load completion
' handler, plus many shared one-line helpers that cast an Object argument to a concrete control or
' collection type and then read or write one member. The two KeyPress handlers run the same
' four-step check against TextBox6 and TextBox7 and swallow a key by setting Handled.
' OnLoadCompleted refills TextBox9's items from _cachedObjectB only when _hasPendingChange is
' True, so the array must already be an Object() whenever the flag is set. It then switches that
' combo box to list-based autocomplete. The helpers use DirectCast, so an argument of the wrong
' type raises InvalidCastException at the call.
Imports System.ComponentModel

Namespace App.Editing
Partial Friend Class DataEntryForm
    Inherits App.Forms9.SkinForm

    ''' <summary>
    ''' Items for TextBox9's list. OnLoadCompleted casts this to Object() and reads indexes 0
    ''' through its upper bound, so it must be a one-dimensional Object array whenever
    ''' _hasPendingChange is True.
    ''' </summary>
    Private _cachedObjectB As Object
    ''' <summary>
    ''' When False, OnLoadCompleted clears TextBox9's list, leaves it empty and never reads
    ''' _cachedObjectB.
    ''' </summary>
    Private _hasPendingChange As Boolean

    ''' <summary>
    ''' Each ShowNotice handler passes one localized resource text to SendKeys.Send. The text is not
    ''' shown; it goes as keystrokes to whatever has focus. SendKeys reads characters such as +, ^,
    ''' %, ~, braces and parentheses in that text as key codes, not literals.
    ''' </summary>
    Private Sub ShowNotice1(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeyStrokes(GetResourceText2(23744))
    End Sub

    Private Sub ShowNotice2(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeyStrokes(GetResourceText2(23752))
    End Sub

    Private Sub ShowNotice3(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeyStrokes(GetResourceText2(23760))
    End Sub

    Private Sub ShowNotice4(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeyStrokes(GetResourceText2(23768))
    End Sub

    Private Sub ShowNotice5(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeyStrokes(GetResourceText2(23776))
    End Sub

    ''' <summary>
    ''' Keystroke gate for TextBox6, in four steps. First, only digits, backspace (code 8) or
    ''' resource text 24754 pass. Second and third, that text is refused if the box already contains
    ''' it or if the box is empty. Fourth, any other key is refused only when both the box text and
    ''' the key equal resource text 4322. Example: the box holds "12" and the key is the 24754 text.
    ''' Step one passes, InStr finds nothing and the length 2 is above zero, so the key goes
    ''' through.
    ''' </summary>
    Private Sub OnKeyPressFilter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' VB's Or and And do not short-circuit, so every comparison in each expression runs on
        ' each key press. CompareTexts with False matches only on an exact, case-sensitive
        ' comparison.
        Dim 合格, 重复 As Boolean

        合格 = IsDigitChar(GetKeyChar(e)) Or AscW(GetKeyChar(e)) = 8 Or CompareTexts(ConvertCharToText(GetKeyChar(e)), GetResourceText2(24754), False) = 0

        ' Handled set to True stops the character from reaching the text box, and the early exit
        ' skips the later checks.
        If 合格 = False Then
            SetKeyPressHandled(e, True)
            Exit Sub
        End If

        重复 = CompareTexts(ConvertCharToText(GetKeyChar(e)), GetResourceText2(24754), False) = 0 And FindTextPosition(GetTextBoxText(GetTextBox6(Me)), GetResourceText2(24754), CompareMethod.Binary) > 0
        ' InStr is 1-based and returns 0 when the text is absent, so > 0 means the box already
        ' holds the 24754 text somewhere. This keeps it to one occurrence.
        If 重复 = True Then
            SetKeyPressHandled(e, True)
            Exit Sub
        End If

        重复 = CompareTexts(ConvertCharToText(GetKeyChar(e)), GetResourceText2(24754), False) = 0
        ' The length test looks at the whole box text, not the caret position. An empty box
        ' refuses the 24754 text and any non-empty box accepts it.
        If 重复 = True Then
            合格 = GetTextLength(GetTextBoxText(GetTextBox6(Me))) > 0
            If 合格 = True Then
                SetKeyPressHandled(e, False)
            Else
                SetKeyPressHandled(e, True)
            End If
            Exit Sub
        End If

        重复 = CompareTexts(GetTextBoxText(GetTextBox6(Me)), GetResourceText2(4322), False) = 0 And CompareTexts(ConvertCharToText(GetKeyChar(e)), GetResourceText2(4322), False) = 0
        ' Only digits and backspace reach this point. The key is refused when the box text equals
        ' resource text 4322 and the key's own text equals it too; otherwise it goes through.
        If 重复 = True Then
            SetKeyPressHandled(e, True)
        Else
            SetKeyPressHandled(e, False)
        End If
    End Sub

    ''' <summary>
    ''' Same four-step gate as OnKeyPressFilter, but it reads TextBox7. A change to the rules has to
    ''' be made in both handlers to keep the two boxes alike.
    ''' </summary>
    Private Sub OnKeyPressValidate(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim 合格, 重复 As Boolean

        合格 = IsDigitChar(GetKeyChar(e)) Or AscW(GetKeyChar(e)) = 8 Or CompareTexts(ConvertCharToText(GetKeyChar(e)), GetResourceText2(24754), False) = 0

        If 合格 = False Then
            SetKeyPressHandled(e, True)
            Exit Sub
        End If

        重复 = CompareTexts(ConvertCharToText(GetKeyChar(e)), GetResourceText2(24754), False) = 0 And FindTextPosition(GetTextBoxText(GetTextBox7(Me)), GetResourceText2(24754), CompareMethod.Binary) > 0
        If 重复 = True Then
            SetKeyPressHandled(e, True)
            Exit Sub
        End If

        重复 = CompareTexts(ConvertCharToText(GetKeyChar(e)), GetResourceText2(24754), False) = 0
        If 重复 = True Then
            合格 = GetTextLength(GetTextBoxText(GetTextBox7(Me))) > 0
            If 合格 = True Then
                SetKeyPressHandled(e, False)
            Else
                SetKeyPressHandled(e, True)
            End If
            Exit Sub
        End If

        重复 = CompareTexts(GetTextBoxText(GetTextBox7(Me)), GetResourceText2(4322), False) = 0 And CompareTexts(ConvertCharToText(GetKeyChar(e)), GetResourceText2(4322), False) = 0
        If 重复 = True Then
            SetKeyPressHandled(e, True)
        Else
            SetKeyPressHandled(e, False)
        End If
    End Sub

    ''' <summary>
    ''' Runs when the background worker finishes. The items are cleared first, so repeated
    ''' completions don't stack duplicates. If _hasPendingChange is set, each element of
    ''' _cachedObjectB is then added in index order. Example: a three-element array has upper bound
    ''' 2, so i runs 0, 1, 2, while an empty array gives -1 and adds nothing. Neither sender nor e
    ''' is read.
    ''' </summary>
    Private Sub OnLoadCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim i As Long
        Dim mm As Long

        ClearComboBoxItems(GetComboBoxItems(GetTextBox9(Me)))

        If _hasPendingChange Then
            i = 0
            ' Rank 1 is the first dimension. The bound is kept as a Long, and CInt converts the
            ' index back for the array access.
            mm = GetArrayUpperBound(_cachedObjectB, 1)
            '将数据加入Combox自动提示集合
            Do While i <= mm
                AddComboBoxItem(GetComboBoxItems(GetTextBox9(Me)), DirectCast(_cachedObjectB, Object())(CInt(i)))
                i = i + 1
            Loop
        End If

        ' Autocomplete is set whether or not items were added. With ListItems as the source,
        ' suggestions are drawn from the combo box's Items collection.
        SetComboBoxAutoCompleteMode(GetTextBox9(Me), AutoCompleteMode.SuggestAppend)
        SetComboBoxAutoCompleteSource(GetTextBox9(Me), AutoCompleteSource.ListItems)
    End Sub

    ''' <summary>
    ''' The whole body is one call to Startup2.Bootstrapper.Initialize; no field of this form is
    ''' touched.
    ''' </summary>
    Friend Shared Sub ReleaseSession()
        Startup2.Bootstrapper.Initialize()
    End Sub

    ''' <summary>
    ''' AlwaysTrue6 and AlwaysFalse6 return constants and have no side effects.
    ''' </summary>
    Friend Shared Function AlwaysTrue6() As Boolean
        Return True
    End Function

    Friend Shared Function AlwaysFalse6() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The weak-list helpers cast their argument to List(Of WeakReference) or WeakReference.
    ''' Nothing gives a NullReferenceException and any other type gives InvalidCastException.
    ''' </summary>
    Friend Shared Function GetWeakListCount(ByVal target As Object) As Integer
        Return DirectCast(target, List(Of WeakReference)).Count
    End Function

    Friend Shared Function GetWeakListCapacity(ByVal target As Object) As Integer
        Return DirectCast(target, List(Of WeakReference)).Capacity
    End Function

    Friend Shared Function IsWeakReferenceAlive(ByVal target As Object) As Boolean
        Return DirectCast(target, WeakReference).IsAlive
    End Function

    ''' <summary>
    ''' RemoveRange throws ArgumentOutOfRangeException for a negative index or count, and
    ''' ArgumentException when index plus count runs past Count.
    ''' </summary>
    Friend Shared Sub RemoveWeakRange(ByVal target As Object, ByVal index As Integer, ByVal count As Integer)
        DirectCast(target, List(Of WeakReference)).RemoveRange(index, count)
    End Sub

    ''' <summary>
    ''' Setting Capacity below the current Count throws ArgumentOutOfRangeException; setting it
    ''' equal to Count trims the spare slots.
    ''' </summary>
    Friend Shared Sub SetWeakListCapacity(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, List(Of WeakReference)).Capacity = value
    End Sub

    ''' <summary>
    ''' Returns the very reference it was given, with nothing changed.
    ''' </summary>
    Friend Shared Function GetObjectValueCopy(ByVal target As Object) As Object
        Return target
    End Function

    ''' <summary>
    ''' Monitor.Exit throws SynchronizationLockException if the calling thread does not hold the
    ''' lock on target. Each call must follow a matching Monitor.Enter on the same object and
    ''' thread.
    ''' </summary>
    Friend Shared Sub ExitMonitor(ByVal target As Object)
        System.Threading.Monitor.Exit(target)
    End Sub

    ''' <summary>
    ''' Target must implement IDisposable; Nothing makes the Dispose call throw
    ''' NullReferenceException.
    ''' </summary>
    Friend Shared Sub DisposeObject(ByVal target As Object)
        DirectCast(target, IDisposable).Dispose()
    End Sub

    ''' <summary>
    ''' Setters for the form's fields. Each casts target to DataEntryForm and value to the field's
    ''' type, and throws InvalidCastException on a mismatch. Going by the casts, TextBox1, TextBox2
    ''' and TextBox18 hold DateTimePicker controls, TextBox5, TextBox9 and TextBox17 hold ComboBox
    ''' controls, and the other TextBox fields here are TextBox.
    ''' </summary>
    Friend Shared Sub AssignMyPanel1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).MyPanel1 = DirectCast(value, App.Controls.TrackingPanel)
    End Sub

    Friend Shared Sub AssignPngButton1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).PngButton1 = DirectCast(value, Buttons.PngButton)
    End Sub

    Friend Shared Sub AssignLabel6(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label6 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignMyPanel2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).MyPanel2 = DirectCast(value, App.Controls.TrackingPanel)
    End Sub

    Friend Shared Sub AssignButton1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Button1 = DirectCast(value, Button)
    End Sub

    Friend Shared Sub AssignButton2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Button2 = DirectCast(value, Button)
    End Sub

    Friend Shared Sub AssignTextBox1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox1 = DirectCast(value, DateTimePicker)
    End Sub

    Friend Shared Sub AssignLabel2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label2 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignTextBox17(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox17 = DirectCast(value, ComboBox)
    End Sub

    ''' <summary>
    ''' Only stores the menu strip in ContextMenuStrip1; no menu items are created or attached here.
    ''' </summary>
    Friend Shared Sub InitializeContextMenu(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).ContextMenuStrip1 = DirectCast(value, ContextMenuStrip)
    End Sub

    Friend Shared Sub AssignCutMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).CutMenuItem = DirectCast(value, ToolStripMenuItem)
    End Sub

    Friend Shared Sub AssignCopyMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).CopyMenuItem = DirectCast(value, ToolStripMenuItem)
    End Sub

    Friend Shared Sub AssignPasteMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).PasteMenuItem = DirectCast(value, ToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' The field written is ToolStripSeparator1, typed ToolStripSeparator rather than a menu item.
    ''' </summary>
    Friend Shared Sub AssignMenuSeparator(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).ToolStripSeparator1 = DirectCast(value, ToolStripSeparator)
    End Sub

    Friend Shared Sub AssignSelectAllMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).SelectAllMenuItem = DirectCast(value, ToolStripMenuItem)
    End Sub

    Friend Shared Sub AssignDeleteMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).DeleteMenuItem = DirectCast(value, ToolStripMenuItem)
    End Sub

    Friend Shared Sub AssignTextBox9(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox9 = DirectCast(value, ComboBox)
    End Sub

    Friend Shared Sub AssignTextBox5(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox5 = DirectCast(value, ComboBox)
    End Sub

    Friend Shared Sub AssignTextBox18(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox18 = DirectCast(value, DateTimePicker)
    End Sub

    Friend Shared Sub AssignTextBox2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox2 = DirectCast(value, DateTimePicker)
    End Sub

    Friend Shared Sub AssignTextBox20(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox20 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox19(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox19 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox16(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox16 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox15(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox15 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox14(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox14 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox13(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox13 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox12(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox12 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox11(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox11 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox10(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox10 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox8(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox8 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox7(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox7 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox6(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox6 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox4(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox4 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignTextBox3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).TextBox3 = DirectCast(value, TextBox)
    End Sub

    Friend Shared Sub AssignLabel23(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label23 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel7(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label7 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel22(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label22 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel12(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label12 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel21(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label21 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel4(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label4 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel11(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label11 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel19(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label19 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label1 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel18(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label18 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel10(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label10 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel17(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label17 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label3 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel15(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label15 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel9(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label9 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel14(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label14 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel5(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label5 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel13(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label13 = DirectCast(value, Label)
    End Sub

    Friend Shared Sub AssignLabel8(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Label8 = DirectCast(value, Label)
    End Sub

    ''' <summary>
    ''' Only stores the BackgroundWorker; it attaches no handlers and starts no work.
    ''' </summary>
    Friend Shared Sub InitializeWorker(ByVal target As Object, ByVal value As Object)
        DirectCast(target, DataEntryForm).Worker = DirectCast(value, BackgroundWorker)
    End Sub

    ''' <summary>
    ''' These getters return form fields typed as Object, so callers must cast them before using
    ''' control members.
    ''' </summary>
    Friend Shared Function GetMyPanel1(ByVal target As Object) As Object
        Return DirectCast(target, DataEntryForm).MyPanel1
    End Function

    ''' <summary>
    ''' Layout stays suspended until ResumeLayout is called on the same control. Suspensions nest,
    ''' so each call needs its own matching resume.
    ''' </summary>
    Friend Shared Sub SuspendControlLayout(ByVal target As Object)
        DirectCast(target, Control).SuspendLayout()
    End Sub

    Friend Shared Function GetMyPanel2(ByVal target As Object) As Object
        Return DirectCast(target, DataEntryForm).MyPanel2
    End Function

    ''' <summary>
    ''' Returns the ContextMenuStrip1 field directly; no lookup by name takes place.
    ''' </summary>
    Friend Shared Function GetNamedControl(ByVal target As Object) As Object
        Return DirectCast(target, DataEntryForm).ContextMenuStrip1
    End Function

    Friend Shared Function GetBackground2Image() As Object
        Return Localization2.LocalizedResources.Background2
    End Function

    ''' <summary>
    ''' Value must be an Image or Nothing; Nothing clears the background image.
    ''' </summary>
    Friend Shared Sub SetBackgroundImage(ByVal target As Object, ByVal value As Object)
        DirectCast(target, Control).BackgroundImage = DirectCast(value, Image)
    End Sub

    Friend Shared Function GetControls(ByVal target As Object) As Object
        Return DirectCast(target, Control).Controls
    End Function

    Friend Shared Function GetPngButton1(ByVal target As Object) As Object
        Return DirectCast(target, DataEntryForm).PngButton1
    End Function

    ''' <summary>
    ''' The collection must be a Control.ControlCollection, such as the one GetControls returns.
    ''' Adding a control removes it from any previous parent.
    ''' </summary>
    Friend Shared Sub AddControlTo(ByVal collection As Object, ByVal value As Object)
        DirectCast(collection, Control.ControlCollection).Add(DirectCast(value, Control))
    End Sub

    Friend Shared Function GetLabel6(ByVal target As Object) As Object
        Return DirectCast(target, DataEntryForm).Label6
    End Function

    Friend Shared Sub SetDock(ByVal target As Object, ByVal value As DockStyle)
        DirectCast(target, Control).Dock = value
    End Sub

    Friend Shared Sub SetLocation(ByVal target As Object, ByVal value As Point)
        DirectCast(target, Control).Location = value
    End Sub

    ''' <summary>
    ''' Every localized text in this file comes through here. The result is typed Object, and
    ''' callers convert it with CStr.
    ''' </summary>
    Friend Shared Function GetResourceText2(ByVal id As Integer) As Object
        Return Localization3.ResourceLookup.GetString(id)
    End Function

    Friend Shared Sub SetControlName7(ByVal target As Object, ByVal value As Object)
        DirectCast(target, Control).Name = DirectCast(value, String)
    End Sub

    Friend Shared Sub SetSize(ByVal target As Object, ByVal value As Size)
        DirectCast(target, Control).Size = value
    End Sub

    Friend Shared Sub SetTabIndex(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, Control).TabIndex = value
    End Sub

    Friend Shared Sub SetAnchor(ByVal target As Object, ByVal value As AnchorStyles)
        DirectCast(target, Control).Anchor = value
    End Sub

    Friend Shared Function GetTransparentColor() As Color
        Return Color.Transparent
    End Function

    Friend Shared Sub SetBackColor(ByVal target As Object, ByVal value As Color)
        DirectCast(target, Control).BackColor = value
    End Sub

    ''' <summary>
    ''' GetResourceImage1, 2 and 3 return ResourceBitmap17, 19 and 18 respectively, so their
    ''' numbering does not run in the same order.
    ''' </summary>
    Friend Shared Function GetResourceImage1() As Object
        Return Localization2.LocalizedResources.ResourceBitmap17()
    End Function

    Friend Shared Function GetResourceImage2() As Object
        Return Localization2.LocalizedResources.ResourceBitmap19()
    End Function

    ''' <summary>
    ''' Go by what each PngButton setter writes: SetPngImage sets buttonDownImage,
    ''' SetPngPreviewImage sets buttonEnterImage, SetPngBorderWidth sets the Integer
    ''' buttonTransparent, and SetPngFallbackImage sets buttonNormalImage.
    ''' </summary>
    Friend Shared Sub SetPngImage(ByVal target As Object, ByVal value As Object)
        DirectCast(target, Buttons.PngButton).buttonDownImage = DirectCast(value, Image)
    End Sub

    Friend Shared Sub SetPngText(ByVal target As Object, ByVal value As Object)
        DirectCast(target, Buttons.PngButton).buttonText = DirectCast(value, String)
    End Sub

    Friend Shared Function GetResourceImage3() As Object
        Return Localization2.LocalizedResources.ResourceBitmap18()
    End Function

    Friend Shared Sub SetPngPreviewImage(ByVal target As Object, ByVal value As Object)
        DirectCast(target, Buttons.PngButton).buttonEnterImage = DirectCast(value, Image)
    End Sub

    Friend Shared Sub SetPngBorderWidth(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, Buttons.PngButton).buttonTransparent = value
    End Sub

    Friend Shared Function GetWhiteColor() As Color
        Return Color.White
    End Function

    Friend Shared Sub SetPngColor(ByVal target As Object, ByVal value As Color)
        DirectCast(target, Buttons.PngButton).buttonBackColor = value
    End Sub

    Friend Shared Sub SetPngFallbackImage(ByVal target As Object, ByVal value As Object)
        DirectCast(target, Buttons.PngButton).buttonNormalImage = DirectCast(value, Image)
    End Sub

    Friend Shared Sub SetLabelAutoSize(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, Label).AutoSize = value
    End Sub

    ''' <summary>
    ''' SendKeys.Send requires the application to be processing Windows messages and throws
    ''' InvalidOperationException when it is not.
    ''' </summary>
    Friend Shared Sub SendKeyStrokes(ByVal keys As Object)
        SendKeys.Send(CStr(keys))
    End Sub

    ''' <summary>
    ''' Char.IsDigit accepts any Unicode decimal digit, not only 0 through 9, so the key filters let
    ''' such characters through too.
    ''' </summary>
    Friend Shared Function IsDigitChar(ByVal c As Char) As Boolean
        Return Char.IsDigit(c)
    End Function

    Friend Shared Function GetKeyChar(ByVal e As KeyPressEventArgs) As Char
        Return e.KeyChar
    End Function

    ''' <summary>
    ''' CompareString returns -1, 0 or 1. A textCompare of False compares ordinally and
    ''' case-sensitively, True compares by culture ignoring case, and Nothing counts as equal to the
    ''' empty string.
    ''' </summary>
    Friend Shared Function CompareTexts(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(left), CStr(right), textCompare)
    End Function

    Friend Shared Function ConvertCharToText(ByVal c As Char) As String
        Return CStr(c)
    End Function

    Friend Shared Sub SetKeyPressHandled(ByVal e As KeyPressEventArgs, ByVal value As Boolean)
        e.Handled = value
    End Sub

    ''' <summary>
    ''' InStr returns the 1-based position of the first match, or 0 when there is none or text is
    ''' empty. CompareMethod.Binary makes the search case-sensitive.
    ''' </summary>
    Friend Shared Function FindTextPosition(ByVal text As String, ByVal value As Object, ByVal compare As CompareMethod) As Integer
        Return InStr(text, CStr(value), compare)
    End Function

    Friend Shared Function GetTextBoxText(ByVal box As Object) As String
        Return DirectCast(box, Control).Text
    End Function

    ''' <summary>
    ''' Len returns 0 for Nothing as well as for the empty string, so a box with no text reads as
    ''' length 0.
    ''' </summary>
    Friend Shared Function GetTextLength(ByVal text As String) As Integer
        Return Len(text)
    End Function

    Friend Shared Function GetTextBox6(ByVal target As Object) As Object
        Return DirectCast(target, DataEntryForm).TextBox6
    End Function

    Friend Shared Function GetTextBox7(ByVal target As Object) As Object
        Return DirectCast(target, DataEntryForm).TextBox7
    End Function

    ''' <summary>
    ''' Unlike GetTextBox6 and GetTextBox7, this returns a typed ComboBox, so the combo helpers
    ''' below take it without a cast.
    ''' </summary>
    Friend Shared Function GetTextBox9(ByVal target As Object) As ComboBox
        Return DirectCast(target, DataEntryForm).TextBox9
    End Function

    Friend Shared Function GetComboBoxItems(ByVal box As ComboBox) As ComboBox.ObjectCollection
        Return box.Items
    End Function

    Friend Shared Sub ClearComboBoxItems(ByVal items As ComboBox.ObjectCollection)
        items.Clear()
    End Sub

    Friend Shared Sub AddComboBoxItem(ByVal items As ComboBox.ObjectCollection, ByVal item As Object)
        items.Add(item)
    End Sub

    ''' <summary>
    ''' UBound returns the highest index of the given 1-based rank, or -1 for an empty
    ''' one-dimensional array. A non-array throws InvalidCastException and a rank beyond the array's
    ''' dimensions throws RankException.
    ''' </summary>
    Friend Shared Function GetArrayUpperBound(ByVal array As Object, ByVal rank As Integer) As Long
        Return UBound(DirectCast(array, System.Array), rank)
    End Function

    ''' <summary>
    ''' Together with the source setter, this makes the box suggest and append from its Items
    ''' collection. AutoCompleteSource.ListItems applies only to a ComboBox, which matches the
    ''' parameter type.
    ''' </summary>
    Friend Shared Sub SetComboBoxAutoCompleteMode(ByVal box As ComboBox, ByVal mode As AutoCompleteMode)
        box.AutoCompleteMode = mode
    End Sub

    Friend Shared Sub SetComboBoxAutoCompleteSource(ByVal box As ComboBox, ByVal source As AutoCompleteSource)
        box.AutoCompleteSource = source
    End Sub

End Class
End Namespace
