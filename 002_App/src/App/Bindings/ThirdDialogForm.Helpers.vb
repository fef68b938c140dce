' Collects the helpers of ThirdDialogForm in one place: a key-press filter for numeric entry, and
' a long run of one-line shared wrappers. Each wrapper casts an Object to a WinForms type and then
' does one of three things: gets or sets a single property, attaches an event handler, or forwards
' to a data-access helper. The setters and getters let form-building code store each child control
' in its field, read it back as Object, and pass it on to property wrappers for location, size,
' text and tab order. The data wrappers pass lookups and saves straight to DbQueries,
' DatabaseHelper, DbHelpers and MySqlDataHelper and return their results. The shared state is the
' set of control fields on the form instance. HandleKeyPress reads TextBox2 through GetTextBox2
' and compares keys against strings fetched by LookupResource.
Namespace App.Bindings
Partial Class ThirdDialogForm
    Inherits Form

    ''' <summary>
    ''' Filters each character before it is inserted. Enter moves focus to TextBox3, and digits and
    ''' backspace pass. The string from LookupResource(24754) is accepted at most once and never
    ''' into empty text. Everything else is swallowed by setting Handled. KeyPress fires before the
    ''' character lands, so TextBox2's text is the text as it stood before this key. Every check
    ''' reads TextBox2, whichever control raised the event.
    ''' </summary>
    Private Sub HandleKeyPress(sender As Object, e As KeyPressEventArgs)
        Dim isValid As Boolean
        Dim isMatch As Boolean

        ' Enter arrives as a carriage return. Marking it handled keeps it out of the text, and
        ' Return skips all the rules below.
        isValid = GetKeyPressChar(e) = ControlChars.Cr
        If isValid Then
            SetKeyPressHandled(e, True)
            FocusControl(GetTextBox3(Me))
            Return
        End If

        ' VB Or evaluates all three operands. Char.IsDigit accepts any Unicode decimal digit, not
        ' just ASCII 0-9. Code 8 is backspace, which must pass so the user can delete. The
        ' resource comparison is binary and case-sensitive, so it matches only when that resource
        ' string equals this single character.
        isValid = IsDigitChar(GetKeyPressChar(e)) Or AscW(GetKeyPressChar(e)) = 8 Or CompareStrings(CharToText(GetKeyPressChar(e)), LookupResource(24754), False) = 0
        If isValid Then
            ' InStr returns a 1-based position, or 0 when the string is absent, so > 0 means the
            ' marker already occurs in TextBox2. For example, a marker at position 3 gives 3, and
            ' the second marker is swallowed.
            isMatch = CompareStrings(CharToText(GetKeyPressChar(e)), LookupResource(24754), False) = 0 And FindSubstring(GetTextBoxText(GetTextBox2(Me)), LookupResource(24754), CompareMethod.Binary) > 0
            If isMatch Then
                SetKeyPressHandled(e, True)
            Else
                isMatch = CompareStrings(CharToText(GetKeyPressChar(e)), LookupResource(24754), False) = 0
                If isMatch Then
                    ' The length of the whole current text is used, not the caret position or
                    ' selection. With TextBox2 empty (length 0) the marker is rejected as a first
                    ' character. With two characters already typed (length 2) it passes even when
                    ' the caret sits at the start.
                    isValid = GetStringLength(GetTextBoxText(GetTextBox2(Me))) > 0
                    If isValid Then
                        SetKeyPressHandled(e, False)
                    Else
                        SetKeyPressHandled(e, True)
                    End If
                Else
                    ' Only a digit or backspace reaches this point. The key is swallowed when
                    ' TextBox2's whole text equals LookupResource(4322) and the typed character
                    ' equals that same string. Both comparisons are binary.
                    isMatch = CompareStrings(GetTextBoxText(GetTextBox2(Me)), LookupResource(4322), False) = 0 And CompareStrings(CharToText(GetKeyPressChar(e)), LookupResource(4322), False) = 0
                    If isMatch Then
                        SetKeyPressHandled(e, True)
                    Else
                        SetKeyPressHandled(e, False)
                    End If
                End If
            End If
        Else
            ' Letters, whitespace and any other character that failed the first test are dropped
            ' here.
            SetKeyPressHandled(e, True)
        End If
    End Sub
    Private Sub HandleBackgroundWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

    End Sub
    ''' <summary>
    ''' Delegates to Startup2.Bootstrapper.Initialize and touches no form instance.
    ''' </summary>
    Friend Shared Sub ResetState()
        Startup2.Bootstrapper.Initialize()
    End Sub
    Friend Shared Function CanProceed() As Boolean
        Return True
    End Function
    Friend Shared Function IsDisabled() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' AddHandler adds another subscription on each call, so binding the same delegate twice makes
    ''' it run twice per FormClosing. DirectCast throws InvalidCastException when target is not a
    ''' Form or value is not a FormClosingEventHandler.
    ''' </summary>
    Friend Shared Sub BindFormClosing(target As Object, value As Object)
        AddHandler DirectCast(target, Form).FormClosing, DirectCast(value, FormClosingEventHandler)
    End Sub
    ''' <summary>
    ''' Same rule as BindFormClosing: each call adds one more Load subscription.
    ''' </summary>
    Friend Shared Sub BindLoad(target As Object, value As Object)
        AddHandler DirectCast(target, Form).Load, DirectCast(value, EventHandler)
    End Sub
    Friend Shared Sub InitializeForm(target As Object)
        RegisterInstance(target)
    End Sub
    ''' <summary>
    ''' InitializeComponent builds the child controls on the given instance, which must be a
    ''' ThirdDialogForm or the cast throws.
    ''' </summary>
    Friend Shared Sub RunStartup(target As Object)
        DirectCast(target, ThirdDialogForm).InitializeComponent()
    End Sub
    ''' <summary>
    ''' These list helpers expose count, capacity, liveness, range removal and capacity change.
    ''' Together they let a caller drop collected WeakReference entries and shrink the backing
    ''' array.
    ''' </summary>
    Friend Shared Function GetListCount(target As Object) As Integer
        Return DirectCast(target, List(Of WeakReference)).Count
    End Function
    Friend Shared Function GetListCapacity(target As Object) As Integer
        Return DirectCast(target, List(Of WeakReference)).Capacity
    End Function
    Friend Shared Function IsReferenceAlive(target As Object) As Boolean
        Return DirectCast(target, WeakReference).IsAlive
    End Function
    ''' <summary>
    ''' RemoveRange throws when index and count do not describe a range that lies inside the list.
    ''' </summary>
    Friend Shared Sub RemoveWeakRange(target As Object, index As Integer, count As Integer)
        DirectCast(target, List(Of WeakReference)).RemoveRange(index, count)
    End Sub
    ''' <summary>
    ''' Setting Capacity below the current Count throws ArgumentOutOfRangeException, so remove
    ''' entries before shrinking.
    ''' </summary>
    Friend Shared Sub SetListCapacity(target As Object, value As Integer)
        DirectCast(target, List(Of WeakReference)).Capacity = value
    End Sub
    ''' <summary>
    ''' Returns its argument unchanged.
    ''' </summary>
    Friend Shared Function GetObjectValue(target As Object) As Object
        Return target
    End Function
    ''' <summary>
    ''' Monitor.Exit throws SynchronizationLockException unless the calling thread holds the lock on
    ''' target. It must therefore pair with an earlier Enter on the same object and thread.
    ''' </summary>
    Friend Shared Sub ExitMonitor(target As Object)
        System.Threading.Monitor.Exit(target)
    End Sub
    Friend Shared Sub DisposeObject(target As Object)
        DirectCast(target, IDisposable).Dispose()
    End Sub
    ''' <summary>
    ''' True releases managed resources as well as unmanaged ones; False does unmanaged cleanup
    ''' only, following the disposing flag of the Dispose(Boolean) pattern.
    ''' </summary>
    Friend Shared Sub DisposeForm(target As Object, value As Boolean)
        DirectCast(target, ThirdDialogForm).Dispose(value)
    End Sub
    ''' <summary>
    ''' Setter pattern used below: cast the form and the component, then store the component in the
    ''' matching field. A Nothing value passes DirectCast and clears the field; a component of the
    ''' wrong type throws InvalidCastException.
    ''' </summary>
    Friend Shared Sub SetCheckBox3(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).CheckBox3 = DirectCast(value, CheckBox)
    End Sub
    Friend Shared Sub SetTextBox8(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TextBox8 = DirectCast(value, TextBox)
    End Sub
    ''' <summary>
    ''' Unlike its neighbours, this hands the strip to AttachContextMenu instead of assigning a
    ''' field directly.
    ''' </summary>
    Friend Shared Sub InitializeContextMenu(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).AttachContextMenu(DirectCast(value, ContextMenuStrip))
    End Sub
    Friend Shared Sub SetCutMenuItem(target As Object, value As Object)
        ' The menu item field names stand as declared. The matching getters further down read the
        ' same fields.
        DirectCast(target, ThirdDialogForm).剪切ToolStripMenuItem1 = DirectCast(value, ToolStripMenuItem)
    End Sub
    Friend Shared Sub SetCopyMenuItem(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).复制ToolStripMenuItem1 = DirectCast(value, ToolStripMenuItem)
    End Sub
    Friend Shared Sub SetPasteMenuItem(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).粘贴ToolStripMenuItem1 = DirectCast(value, ToolStripMenuItem)
    End Sub
    Friend Shared Sub SetMenuSeparator(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).ToolStripSeparator1 = DirectCast(value, ToolStripSeparator)
    End Sub
    Friend Shared Sub SetSelectAllMenuItem(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).全选ToolStripMenuItem1 = DirectCast(value, ToolStripMenuItem)
    End Sub
    Friend Shared Sub SetDeleteMenuItem(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).删除ToolStripMenuItem1 = DirectCast(value, ToolStripMenuItem)
    End Sub
    Friend Shared Sub SetLabel11(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label11 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetTextBox9(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TextBox9 = DirectCast(value, TextBox)
    End Sub
    Friend Shared Sub SetLabel12(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label12 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetTextBox10(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TextBox10 = DirectCast(value, TextBox)
    End Sub
    Friend Shared Sub SetLabel13(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label13 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetComboBox3(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).ComboBox3 = DirectCast(value, ComboBox)
    End Sub
    Friend Shared Sub SetTextBox7(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TextBox7 = DirectCast(value, TextBox)
    End Sub
    Friend Shared Sub SetCheckBox2(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).CheckBox2 = DirectCast(value, CheckBox)
    End Sub
    Friend Shared Sub SetLabel10(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label10 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetButton3(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Button3 = DirectCast(value, Button)
    End Sub
    Friend Shared Sub SetCheckBox1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).CheckBox1 = DirectCast(value, CheckBox)
    End Sub
    Friend Shared Sub SetComboBox2(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).ComboBox2 = DirectCast(value, ComboBox)
    End Sub
    Friend Shared Sub SetLabel9(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label9 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetButton1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Button1 = DirectCast(value, Button)
    End Sub
    Friend Shared Sub SetComboBox4(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).ComboBox4 = DirectCast(value, ComboBox)
    End Sub
    Friend Shared Sub SetLabel15(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label15 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetLabel5(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label5 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetTextBox2(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TextBox2 = DirectCast(value, TextBox)
    End Sub
    Friend Shared Sub SetLabel4(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label4 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetComboBox1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).ComboBox1 = DirectCast(value, ComboBox)
    End Sub
    Friend Shared Sub SetLabel3(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label3 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetTextBox1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TextBox1 = DirectCast(value, TextBox)
    End Sub
    Friend Shared Sub SetLabel2(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label2 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetDateTimePicker1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).DateTimePicker1 = DirectCast(value, DateTimePicker)
    End Sub
    Friend Shared Sub SetLabel1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label1 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetPanel2(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Panel2 = DirectCast(value, Panel)
    End Sub
    Friend Shared Sub SetGroupBox1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).GroupBox1 = DirectCast(value, GroupBox)
    End Sub
    Friend Shared Sub SetCheckBox4(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).CheckBox4 = DirectCast(value, CheckBox)
    End Sub
    Friend Shared Sub SetTextBox6(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TextBox6 = DirectCast(value, TextBox)
    End Sub
    Friend Shared Sub SetLabel8(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label8 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetTextBox5(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TextBox5 = DirectCast(value, TextBox)
    End Sub
    Friend Shared Sub SetLabel7(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label7 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetTextBox4(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TextBox4 = DirectCast(value, TextBox)
    End Sub
    Friend Shared Sub SetLabel6(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label6 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetTextBox3(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TextBox3 = DirectCast(value, TextBox)
    End Sub
    Friend Shared Sub SetTableLayoutPanel2(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TableLayoutPanel2 = DirectCast(value, TableLayoutPanel)
    End Sub
    Friend Shared Sub SetPanel3(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Panel3 = DirectCast(value, Panel)
    End Sub
    Friend Shared Sub SetGroupBox3(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).GroupBox3 = DirectCast(value, GroupBox)
    End Sub
    Friend Shared Sub SetLabel14(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Label14 = DirectCast(value, Label)
    End Sub
    Friend Shared Sub SetButton2(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Button2 = DirectCast(value, Button)
    End Sub
    Friend Shared Sub SetGroupBox2(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).GroupBox2 = DirectCast(value, GroupBox)
    End Sub
    Friend Shared Sub SetTableLayoutPanel1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).TableLayoutPanel1 = DirectCast(value, TableLayoutPanel)
    End Sub
    Friend Shared Sub SetPanel1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).Panel1 = DirectCast(value, Panel)
    End Sub
    Friend Shared Sub SetDataGridView1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).DataGridView1 = DirectCast(value, DataGridView)
    End Sub
    Friend Shared Sub SetContextMenuStrip1(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).ContextMenuStrip1 = DirectCast(value, ContextMenuStrip)
    End Sub
    ''' <summary>
    ''' Writes 删除ToolStripMenuItem, a separate field from 删除ToolStripMenuItem1, which
    ''' SetDeleteMenuItem sets.
    ''' </summary>
    Friend Shared Sub SetDeleteMenuItemField(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).删除ToolStripMenuItem = DirectCast(value, ToolStripMenuItem)
    End Sub
    ''' <summary>
    ''' Hands the worker to AttachBackgroundWorker rather than assigning a field.
    ''' </summary>
    Friend Shared Sub InitializeBackgroundWorker(target As Object, value As Object)
        DirectCast(target, ThirdDialogForm).AttachBackgroundWorker(DirectCast(value, System.ComponentModel.BackgroundWorker))
    End Sub
    ''' <summary>
    ''' Returns whatever CreateRootObject builds for this form, typed as Object.
    ''' </summary>
    Friend Shared Function CreateDesignerRoot(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).CreateRootObject()
    End Function
    ''' <summary>
    ''' SuspendLayout calls nest through a counter. Each call needs a matching ResumeLayout on the
    ''' same control, or layout stays suspended.
    ''' </summary>
    Friend Shared Sub SuspendControlLayout(target As Object)
        DirectCast(target, Control).SuspendLayout()
    End Sub
    ''' <summary>
    ''' Getters return fields typed as Object, so the result can go straight into the Object-typed
    ''' setters and property wrappers.
    ''' </summary>
    Friend Shared Function GetPanel2(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).Panel2
    End Function
    Friend Shared Function GetGroupBox1(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).GroupBox1
    End Function
    Friend Shared Function GetTableLayoutPanel2(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TableLayoutPanel2
    End Function
    Friend Shared Function GetPanel3(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).Panel3
    End Function
    Friend Shared Function GetGroupBox3(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).GroupBox3
    End Function
    Friend Shared Function GetGroupBox2(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).GroupBox2
    End Function
    Friend Shared Function GetTableLayoutPanel1(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TableLayoutPanel1
    End Function
    Friend Shared Function GetPanel1(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).Panel1
    End Function
    Friend Shared Function GetDataGridView1(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).DataGridView1
    End Function
    ''' <summary>
    ''' BeginInit must be followed by EndInit on the same component, for example a DataGridView,
    ''' before its initialization completes.
    ''' </summary>
    Friend Shared Sub BeginInitialize(target As Object)
        DirectCast(target, System.ComponentModel.ISupportInitialize).BeginInit()
    End Sub
    Friend Shared Function GetContextMenuStrip1(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).ContextMenuStrip1
    End Function
    Friend Shared Function GetCheckBox3(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).CheckBox3
    End Function
    ''' <summary>
    ''' Property wrappers cast to the most general type that declares the property (ButtonBase,
    ''' Control, ToolStripItem). One wrapper therefore serves buttons and check boxes alike.
    ''' </summary>
    Friend Shared Sub SetButtonAutoSize(target As Object, value As Boolean)
        DirectCast(target, ButtonBase).AutoSize = value
    End Sub
    Friend Shared Sub SetControlLocation(target As Object, value As Point)
        DirectCast(target, Control).Location = value
    End Sub
    ''' <summary>
    ''' Fetches text by numeric id from Localization3.ResourceLookup and returns it as Object.
    ''' HandleKeyPress converts it with CStr before comparing.
    ''' </summary>
    Friend Shared Function LookupResource(id As Integer) As Object
        Return Localization3.ResourceLookup.GetString(id)
    End Function
    Friend Shared Sub SetControlName(target As Object, value As Object)
        ' The value must be a String or Nothing, because DirectCast does no conversion from other
        ' types.
        DirectCast(target, Control).Name = DirectCast(value, String)
    End Sub
    Friend Shared Sub SetControlSize(target As Object, value As Size)
        DirectCast(target, Control).Size = value
    End Sub
    Friend Shared Sub SetControlTabIndex(target As Object, value As Integer)
        DirectCast(target, Control).TabIndex = value
    End Sub
    Friend Shared Sub SetButtonText(target As Object, value As Object)
        DirectCast(target, ButtonBase).Text = DirectCast(value, String)
    End Sub
    Friend Shared Sub SetUseVisualStyleBackColor(target As Object, value As Boolean)
        DirectCast(target, ButtonBase).UseVisualStyleBackColor = value
    End Sub
    Friend Shared Function GetTextBox8(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TextBox8
    End Function
    Friend Shared Sub SetControlAnchor(target As Object, value As AnchorStyles)
        DirectCast(target, Control).Anchor = value
    End Sub
    Friend Shared Sub SetControlContextMenuStrip(target As Object, value As Object)
        DirectCast(target, Control).ContextMenuStrip = DirectCast(value, ContextMenuStrip)
    End Sub
    ''' <summary>
    ''' Returns the ToolStrip's Items collection, which AddToolStripItems fills.
    ''' </summary>
    Friend Shared Function GetToolStripItems(target As Object) As Object
        Return DirectCast(target, ToolStrip).Items
    End Function
    Friend Shared Function GetCutMenuItem(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).剪切ToolStripMenuItem1
    End Function
    Friend Shared Function GetCopyMenuItem(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).复制ToolStripMenuItem1
    End Function
    Friend Shared Function GetPasteMenuItem(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).粘贴ToolStripMenuItem1
    End Function
    Friend Shared Function GetMenuSeparator(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).ToolStripSeparator1
    End Function
    Friend Shared Function GetSelectAllMenuItem(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).全选ToolStripMenuItem1
    End Function
    Friend Shared Function GetDeleteMenuItem(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).删除ToolStripMenuItem1
    End Function
    ''' <summary>
    ''' The value must be an array castable to ToolStripItem(). AddRange appends the items in array
    ''' order, which becomes their display order in the strip.
    ''' </summary>
    Friend Shared Sub AddToolStripItems(target As Object, value As Object)
        DirectCast(target, ToolStripItemCollection).AddRange(DirectCast(value, ToolStripItem()))
    End Sub
    Friend Shared Sub SetToolStripItemName(target As Object, value As Object)
        DirectCast(target, ToolStripItem).Name = DirectCast(value, String)
    End Sub
    Friend Shared Sub SetToolStripItemSize(target As Object, value As Size)
        DirectCast(target, ToolStripItem).Size = value
    End Sub
    Friend Shared Sub SetToolStripItemText(target As Object, value As Object)
        DirectCast(target, ToolStripItem).Text = DirectCast(value, String)
    End Sub
    Friend Shared Function GetLabel11(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).Label11
    End Function
    Friend Shared Sub SetLabelAutoSize(target As Object, value As Boolean)
        DirectCast(target, Label).AutoSize = value
    End Sub
    ''' <summary>
    ''' Supplies Color.Black for callers of SetControlForeColor.
    ''' </summary>
    Friend Shared Function GetDefaultColor() As Color
        Return Color.Black
    End Function
    Friend Shared Sub SetControlForeColor(target As Object, value As Color)
        DirectCast(target, Control).ForeColor = value
    End Sub
    Friend Shared Sub SetLabelText(target As Object, value As Object)
        DirectCast(target, Label).Text = DirectCast(value, String)
    End Sub
    Friend Shared Function GetTextBox9(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TextBox9
    End Function
    Friend Shared Function GetLabel12(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).Label12
    End Function
    Friend Shared Function GetTextBox10(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TextBox10
    End Function
    Friend Shared Function GetLabel13(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).Label13
    End Function
    Friend Shared Function GetComboBox3(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).ComboBox3
    End Function
    ''' <summary>
    ''' Returns the TimingState produced by the form's BuildRecord.
    ''' </summary>
    Friend Shared Function InvokeFormRoutine(target As ThirdDialogForm) As App.Models.TimingState
        Return target.BuildRecord()
    End Function
    Friend Shared Sub ResetFormState(target As ThirdDialogForm)
        target.ClearFields()
    End Sub
    ''' <summary>
    ''' The data wrappers from here pass their argument unchanged to the data layer and return its
    ''' result. Any exception from the query reaches the caller.
    ''' </summary>
    Friend Shared Function QueryStateFlag(number As Object) As Boolean
        Return DataAccess.DbQueries.HasRowsForQuery(number)
    End Function
    Friend Shared Function ReadStateValue(number As Object) As App.Models.TimingState
        Return DataAccess.DbQueries.LoadRecordData(number)
    End Function
    ''' <summary>
    ''' Returns the Boolean from DbQueries.AddRecordParameters for the given record.
    ''' </summary>
    Friend Shared Function HasStatusFlag(record As App.Models.TimingState) As Boolean
        Return DataAccess.DbQueries.AddRecordParameters(record)
    End Function
    ''' <summary>
    ''' Returns the Boolean from MySqlDataHelper.SaveRecord for the tracker.
    ''' </summary>
    Friend Shared Function CheckEntryValid(tracker As Global.Timing.TimestampTracker) As Boolean
        Return DataAccess15.MySqlDataHelper.SaveRecord(tracker)
    End Function
    Friend Shared Function IsStateReady(number As Object) As Boolean
        Return DataAccess.DbQueries.HasRecord(number)
    End Function
    Friend Shared Function IsStateActive(number As Object) As Boolean
        Return DataAccess.DbQueries.CheckRowExists(number)
    End Function
    Friend Shared Function ResolveNuValue(text As String) As String
        Return App.Database.DatabaseHelper.GetScalarString(text)
    End Function
    Friend Shared Function LookupValue(text As String) As String
        Return App.Database.DatabaseHelper.FindRecord(text).Title
    End Function
    Friend Shared Function ResolveValue(text As String) As dk.DataRecord
        Return DataAccess2.DbHelpers.ReadRecord(text)
    End Function
    Friend Shared Function ConvertViaHelper(text As Object) As dm.ItemRecord
        Return App.Database.DatabaseHelper.FindRecord(text)
    End Function
    ''' <summary>
    ''' Inserts at index 0, so the newest record shows first. Rows.Count + 1 is evaluated before the
    ''' insert, so a grid holding 3 rows puts 4 in the new top row's first cell. Sixteen values fill
    ''' the columns by position: the row number, then SecondCapturedAt through Remark. Rows.Count
    ''' includes the new-row placeholder when AllowUserToAddRows is on. Inserting throws
    ''' InvalidOperationException while the grid is data-bound.
    ''' </summary>
    Friend Shared Sub ApplyFormSetting(target As ThirdDialogForm, record As App.Models.TimingState)
        target.DataGridView1.Rows.Insert(0, target.DataGridView1.Rows.Count + 1, record.SecondCapturedAt, record.Caption, record.Subtitle, record.ScoreOne, record.ScoreTwo, record.Tooltip, record.Suffix, record.Placeholder, record.Hint, record.Notes, record.Title, record.Heading, record.Description, record.Comment, record.Remark)
    End Sub
    Friend Shared Function GetGridColumns(grid As Object) As DataGridViewColumnCollection
        Return DirectCast(grid, DataGridView).Columns
    End Function
    Friend Shared Sub ClearGridColumns(columns As DataGridViewColumnCollection)
        columns.Clear()
    End Sub
    ''' <summary>
    ''' With AutoGenerateColumns on, assigning a source makes the grid create columns from it.
    ''' Assigning Nothing unbinds the grid.
    ''' </summary>
    Friend Shared Sub SetGridDataSource(grid As Object, value As Object)
        DirectCast(grid, DataGridView).DataSource = value
    End Sub
    ''' <summary>
    ''' The header goes through CStr, so a Nothing header becomes empty header text.
    ''' </summary>
    Friend Shared Sub AddGridColumn(columns As DataGridViewColumnCollection, name As String, header As Object)
        columns.Add(name, CStr(header))
    End Sub
    ''' <summary>
    ''' The index must lie between 0 and Count - 1, or the indexer throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend Shared Function GetGridColumn(columns As DataGridViewColumnCollection, index As Integer) As DataGridViewColumn
        Return columns(index)
    End Function
    Friend Shared Sub SetColumnWidth(column As DataGridViewColumn, value As Integer)
        column.Width = value
    End Sub
    Friend Shared Function IntToString(value As Integer) As String
        Return CStr(value)
    End Function
    Friend Shared Function GetKeyPressChar(e As KeyPressEventArgs) As Char
        Return e.KeyChar
    End Function
    Friend Shared Sub SetKeyPressHandled(e As KeyPressEventArgs, value As Boolean)
        e.Handled = value
    End Sub
    Friend Shared Function IsDigitChar(c As Char) As Boolean
        Return Char.IsDigit(c)
    End Function
    Friend Shared Function CharToText(c As Char) As String
        Return CStr(c)
    End Function
    ''' <summary>
    ''' Returns 0 for equal strings, and a negative or positive value for order. False compares
    ''' binary and case-sensitive; True uses a culture text comparison that ignores case. Nothing
    ''' counts as an empty string.
    ''' </summary>
    Friend Shared Function CompareStrings(left As Object, right As Object, textCompare As Boolean) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(left), CStr(right), textCompare)
    End Function
    ''' <summary>
    ''' InStr returns a 1-based position, or 0 when not found. A Nothing text behaves as empty and
    ''' gives 0.
    ''' </summary>
    Friend Shared Function FindSubstring(text As String, value As Object, compare As CompareMethod) As Integer
        Return InStr(text, CStr(value), compare)
    End Function
    ''' <summary>
    ''' Len(Nothing) returns 0 instead of throwing, which is what lets HandleKeyPress treat an empty
    ''' box as length 0.
    ''' </summary>
    Friend Shared Function GetStringLength(text As String) As Integer
        Return Len(text)
    End Function
    Friend Shared Function ConcatStrings(first As Object, second As Object) As String
        Return CStr(first) & CStr(second)
    End Function
    ''' <summary>
    ''' String.Concat treats Nothing elements as empty strings.
    ''' </summary>
    Friend Shared Function JoinStrings(parts As String()) As String
        Return String.Concat(parts)
    End Function
    ''' <summary>
    ''' Trim of Nothing returns an empty string.
    ''' </summary>
    Friend Shared Function TrimText(text As String) As String
        Return Trim(text)
    End Function
    ''' <summary>
    ''' Focus returns False and does nothing when the control cannot take focus, for example when it
    ''' is hidden or disabled. The result is discarded.
    ''' </summary>
    Friend Shared Sub FocusControl(target As Object)
        DirectCast(target, Control).Focus()
    End Sub
    ''' <summary>
    ''' Blocks until the form closes and returns its DialogResult. A form shown modally is hidden,
    ''' not disposed, when it closes.
    ''' </summary>
    Friend Shared Function ShowFormDialog(form As Form) As DialogResult
        Return form.ShowDialog()
    End Function
    ''' <summary>
    ''' Sends the keys to the active application. +, ^, %, ~, braces and parentheses are special
    ''' codes, so literal ones must be wrapped in braces.
    ''' </summary>
    Friend Shared Sub SendKeystrokes(keys As Object)
        SendKeys.Send(CStr(keys))
    End Sub
    ''' <summary>
    ''' Casts to Control rather than TextBox, so it reads Text from any control, including a
    ''' ComboBox or Label.
    ''' </summary>
    Friend Shared Function GetTextBoxText(target As Object) As String
        Return DirectCast(target, Control).Text
    End Function
    Friend Shared Sub SetTextBoxText(target As Object, value As Object)
        DirectCast(target, Control).Text = CStr(value)
    End Sub
    Friend Shared Function GetComboText(target As Object) As String
        Return DirectCast(target, ComboBox).Text
    End Function
    Friend Shared Sub SetComboBoxText(target As Object, value As Object)
        DirectCast(target, ComboBox).Text = CStr(value)
    End Sub
    Friend Shared Function GetCheckBoxChecked(target As Object) As Boolean
        Return DirectCast(target, CheckBox).Checked
    End Function
    ''' <summary>
    ''' The mode takes effect only when the combo box also has an AutoCompleteSource other than
    ''' None.
    ''' </summary>
    Friend Shared Sub SetAutoCompleteMode(target As Object, value As AutoCompleteMode)
        DirectCast(target, ComboBox).AutoCompleteMode = value
    End Sub
    Friend Shared Sub SetAutoCompleteSource(target As Object, value As AutoCompleteSource)
        DirectCast(target, ComboBox).AutoCompleteSource = value
    End Sub
    Friend Shared Function GetPickerDate(target As Object) As Date
        Return DirectCast(target, DateTimePicker).Value
    End Function
    ''' <summary>
    ''' A date outside the picker's MinDate to MaxDate range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend Shared Sub SetPickerDate(target As Object, value As Date)
        DirectCast(target, DateTimePicker).Value = value
    End Sub
    ''' <summary>
    ''' Now returns local time, including the time of day.
    ''' </summary>
    Friend Shared Function GetCurrentTime() As Date
        Return Now
    End Function
    Friend Shared Function FormatValue(value As Object, format As Object) As String
        Return Microsoft.VisualBasic.Format(value, CStr(format))
    End Function
    ''' <summary>
    ''' ShortDate follows the current culture's short date pattern and drops the time part.
    ''' </summary>
    Friend Shared Function FormatDateAsText(value As Date) As String
        Return FormatDateTime(value, DateFormat.ShortDate)
    End Function
    ''' <summary>
    ''' CDate parses with the current culture and throws InvalidCastException on text it cannot
    ''' read.
    ''' </summary>
    Friend Shared Function ParseDate(text As String) As Date
        Return CDate(text)
    End Function
    ''' <summary>
    ''' Val reads the leading number and stops at the first character it cannot use, always treating
    ''' a period as the decimal separator. For example, "12.5kg" gives 12.5 and "abc" gives 0. It
    ''' never throws on bad text.
    ''' </summary>
    Friend Shared Function ParseNumber(text As String) As Double
        Return Val(text)
    End Function
    ''' <summary>
    ''' CDbl honours the current culture and throws InvalidCastException on text such as "12.5kg",
    ''' where ParseNumber would return 12.5.
    ''' </summary>
    Friend Shared Function ParseDouble(text As String) As Double
        Return CDbl(text)
    End Function
    ''' <summary>
    ''' HandleKeyPress reads TextBox2 and focuses TextBox3 through getters like these, so renaming a
    ''' field means updating its getter.
    ''' </summary>
    Friend Shared Function GetDateTimePicker1(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).DateTimePicker1
    End Function
    Friend Shared Function GetTextBox1(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TextBox1
    End Function
    Friend Shared Function GetTextBox2(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TextBox2
    End Function
    Friend Shared Function GetTextBox3(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TextBox3
    End Function
    Friend Shared Function GetTextBox4(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TextBox4
    End Function
    Friend Shared Function GetTextBox5(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TextBox5
    End Function
    Friend Shared Function GetTextBox6(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TextBox6
    End Function
    Friend Shared Function GetTextBox7(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).TextBox7
    End Function
    Friend Shared Function GetComboBox1(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).ComboBox1
    End Function
    Friend Shared Function GetComboBox2(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).ComboBox2
    End Function
    Friend Shared Function GetComboBox4(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).ComboBox4
    End Function
    Friend Shared Function GetCheckBox1(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).CheckBox1
    End Function
    Friend Shared Function GetCheckBox2(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).CheckBox2
    End Function
    Friend Shared Function GetCheckBox4(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).CheckBox4
    End Function
    ''' <summary>
    ''' Returns Button2 as Object; cast it at the call site to use Button members.
    ''' </summary>
    Friend Shared Function GetButton2(target As Object) As Object
        Return DirectCast(target, ThirdDialogForm).Button2
    End Function
End Class
End Namespace
