' Fills the form's ListView when background work completes, forwards DataTable change events to
' one shared routine, and supplies a long run of shared helpers that read, assign or call a single
' member of a form, control, list or weak reference. The completion handler reads state shared
' with the rest of the form: _isFiltering decides whether item rows are rebuilt, _itemList and
' _nameList supply the data, _contextKey and _contextValue are passed to CombineValues, and
' _canContinue decides whether name records are shown. Most helpers take a plain Object and cast
' it with CType or DirectCast. An argument of the wrong type therefore throws
' InvalidCastException, and a Nothing target throws NullReferenceException on member access.
Namespace App.Forms7
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Read only by the completion handler. When it is False, the list is still cleared but no
        ''' item rows are added back.
        ''' </summary>
        Private _isFiltering As Boolean

        ''' <summary>
        ''' The list is rebuilt only when the background work ended without an error. After an
        ''' error the user is told, and the previous rows are kept.
        ''' </summary>
        Private Sub OnWorkerCompleted2(e As Object, o As System.ComponentModel.RunWorkerCompletedEventArgs)
            ' The error check comes before the list is cleared. Exit Sub skips the restore at the
            ' end of the method, so the progress indicator and TextBox3 must be reset here as
            ' well.
            If o.Error IsNot Nothing Then
                SetControlVisible(GetMyProgress1(Me), False)
                SetControlEnabled(GetTextBox3(Me), True)
                MessageBox.Show(Me, o.Error.Message)
                Exit Sub
            End If
            ' The list is cleared on every successful completion, even when _isFiltering is False.
            ' In that case the ListView is left with no item rows.
            ClearListItems(GetListItems(GetListView1(Me)))
            ' flag holds _isFiltering here and is overwritten by CheckFlag for each row inside the
            ' loop. That reuse does no harm, because flag is read again from _canContinue before
            ' the name loop.
            Dim flag As Boolean = _isFiltering
            If flag Then
                ' The loop runs from 0 up to the returned bound inclusive, so a bound of 3 gives
                ' four rows, and a bound of -1 means the body never runs. Each element is read by
                ' casting _itemList to Object(), so one index drives the item cell, CombineValues
                ' and CheckFlag.
                Dim upper As Long = GetArrayUpperBound(_itemList, 1)
                For ntrack As Long = 0 To upper
                    ' Called once per item, before that item's row is built, so it runs exactly as
                    ' many times as rows are added.
                    ProcessPendingEvents()
                    ' Each row has five cells: a blank first cell, the item, CurrentValue, PreviousValue and the
                    ' status text. That is the same count as the five column headers set up by
                    ' InitializeColumnA to InitializeColumnE.
                    Dim item As New ListViewItem("")
                    AddSubItem(GetSubItems(item), CType(_itemList, Object())(CInt(ntrack)))
                    Dim record As New z.ChartDataRecord()
                    ' If CombineValues returns an object that is not a ChartDataRecord, this cast
                    ' throws InvalidCastException. If it returns Nothing, the record.CurrentValue read
                    ' below throws NullReferenceException.
                    record = CType(CombineValues(CType(_itemList, Object())(CInt(ntrack)), _contextKey, _contextValue), z.ChartDataRecord)
                    ' CurrentValue goes through LongToText and PreviousValue through DoubleToText.
                    ' These become the third and fourth cells, in that order.
                    AddSubItem(GetSubItems(item), LongToText(record.CurrentValue))
                    AddSubItem(GetSubItems(item), DoubleToText(record.PreviousValue))
                    flag = CheckFlag(CType(_itemList, Object())(CInt(ntrack)))
                    ' The CheckFlag result alone picks the status cell: True takes the text from
                    ' LookupOrderValue(13134), False the text from LookupOrderValue(12904).
                    ' Exactly one of the two is added, so every row keeps its five cells.
                    If flag Then
                        AddSubItem(GetSubItems(item), LookupOrderValue(13134))
                    Else
                        AddSubItem(GetSubItems(item), LookupOrderValue(12904))
                    End If
                    ' Rows are appended one at a time in _itemList order, so the ListView shows
                    ' items in array order.
                    AddListViewItem(GetListItems(GetListView1(Me)), item)
                Next
            End If
            ' Runs on every successful completion, after any item rows have been added and before
            ' any name records are shown.
            CallResetState(Me)
            flag = _canContinue
            If flag Then
                ' DirectCast to String throws InvalidCastException for any element that is not a
                ' String. A Nothing element passes through and reaches BuildDisplayText as
                ' Nothing.
                Dim nameUpper As Long = GetArrayUpperBound(_nameList, 1)
                For nid As Long = 0 To nameUpper
                    Dim name As String = DirectCast(CType(_nameList, Object())(CInt(nid)), String)
                    ShowRecord(Me, BuildDisplayText(name))
                Next
            End If
            ' This is the success-path copy of the restore in the error branch. Both must change
            ' together so the indicator is hidden and TextBox3 is re-enabled however the work
            ' ends.
            SetControlVisible(GetMyProgress1(Me), False)
            SetControlEnabled(GetTextBox3(Me), True)
        End Sub

        ''' <summary>
        ''' All five table handlers forward identically. The sender is cast with DirectCast, so
        ''' raising any of them from a sender that is not a DataTable throws InvalidCastException.
        ''' HandleTableEvent receives the EventArgs unchanged, and that is its only clue to which
        ''' event fired.
        ''' </summary>
        Private Sub OnRowsChanged(e As Object, o As EventArgs)
            HandleTableEvent(Me, DirectCast(e, DataTable), o)
        End Sub

        Private Sub OnRowsAdded(e As Object, o As EventArgs)
            HandleTableEvent(Me, DirectCast(e, DataTable), o)
        End Sub

        Private Sub OnRowsRemoved(e As Object, o As EventArgs)
            HandleTableEvent(Me, DirectCast(e, DataTable), o)
        End Sub

        Private Sub OnColumnsChanged(e As Object, o As EventArgs)
            HandleTableEvent(Me, DirectCast(e, DataTable), o)
        End Sub

        Private Sub OnTableCleared(e As Object, o As EventArgs)
            HandleTableEvent(Me, DirectCast(e, DataTable), o)
        End Sub

        Friend Shared Sub StartApplication()
            Global.Startup2.Bootstrapper.Initialize()
        End Sub

        ''' <summary>
        ''' AlwaysTrue and AlwaysFalse ignore all state and return the same constant on every call.
        ''' </summary>
        Friend Shared Function AlwaysTrue() As Boolean
            Return True
        End Function

        Friend Shared Function AlwaysFalse() As Boolean
            Return False
        End Function

        Friend Shared Sub BindFormClosing(e As Object, o As Object)
            ' AddHandler appends the delegate on each call, so binding the same handler twice
            ' makes it run twice per event. The same holds for BindFormLoad. A delegate of another
            ' type fails the CType.
            AddHandler CType(e, Form).FormClosing, CType(o, FormClosingEventHandler)
        End Sub

        Friend Shared Sub BindFormLoad(e As Object, o As Object)
            AddHandler CType(e, Form).Load, CType(o, EventHandler)
        End Sub

        Friend Shared Sub ResetState(e As Object)
            RegisterSubscriber(e)
        End Sub

        Friend Shared Sub RefreshState(e As Object)
            ' Because the helper is Shared, InitializeComponent runs on whichever MainForm
            ' instance is passed in, which need not be the caller's own form.
            CType(e, MainForm).InitializeComponent()
        End Sub

        Friend Shared Function GetListCount(e As Object) As Integer
            ' Count is the number of stored references and Capacity the number of slots allocated;
            ' a List always keeps Capacity at least equal to Count.
            Return CType(e, List(Of WeakReference)).Count
        End Function

        Friend Shared Function GetListCapacity(e As Object) As Integer
            Return CType(e, List(Of WeakReference)).Capacity
        End Function

        Friend Shared Function IsReferenceAlive(e As Object) As Boolean
            ' IsAlive reports only the moment of the call. The target can be collected right after
            ' a True result, and checking it does not keep the object reachable.
            Return CType(e, WeakReference).IsAlive
        End Function

        Friend Shared Sub RemoveListRange(e As Object, o As Integer, count As Integer)
            ' With Count 5, RemoveRange(2, 3) removes indexes 2 to 4 and leaves Count 2. A
            ' negative argument throws ArgumentOutOfRangeException, and a range past the end, such
            ' as (3, 3), throws ArgumentException.
            CType(e, List(Of WeakReference)).RemoveRange(o, count)
        End Sub

        Friend Shared Sub SetListCapacity(e As Object, o As Integer)
            ' Setting Capacity below Count throws ArgumentOutOfRangeException. With Count 2, a
            ' value of 2 or more is accepted and 1 is not, so shrinking to Count after
            ' RemoveListRange frees the spare slots.
            CType(e, List(Of WeakReference)).Capacity = o
        End Sub

        Friend Shared Function GetObjectValue(e As Object) As Object
            ' Returns the very reference it receives, with no conversion; a boxed value comes back
            ' as the same box.
            Return e
        End Function

        Friend Shared Sub ExitMonitor(e As Object)
            ' Monitor.Exit throws SynchronizationLockException when the calling thread does not
            ' hold the lock on e. Each call must therefore match an earlier Monitor.Enter on the
            ' same object and thread.
            System.Threading.Monitor.Exit(e)
        End Sub

        Friend Shared Sub DisposeObject(e As Object)
            CType(e, IDisposable).Dispose()
        End Sub

        Friend Shared Sub DisposeForm(e As Object, o As Boolean)
            ' Calls the protected Dispose(Boolean) overload, unlike DisposeObject, which uses the
            ' public Dispose. True is the disposing-from-code path and False the finalizer path.
            CType(e, MainForm).Dispose(o)
        End Sub

        Friend Shared Function GetTypeFromHandle(e As RuntimeTypeHandle) As Type
            Return Type.GetTypeFromHandle(e)
        End Function

        Friend Shared Sub AttachWorker(e As Object, o As Object)
            ' Each setter from here on casts o and assigns it to one MainForm field or setter
            ' method. Passing Nothing stores Nothing, while a control of another type throws
            ' InvalidCastException.
            CType(e, MainForm).OrderWorker = CType(o, System.ComponentModel.BackgroundWorker)
        End Sub

        Friend Shared Sub SetDataGridView1(e As Object, o As Object)
            CType(e, MainForm).DataGridView1 = CType(o, DataGridView)
        End Sub

        Friend Shared Sub SetContextMenuStrip1(e As Object, o As Object)
            CType(e, MainForm).ContextMenuStrip1 = CType(o, ContextMenuStrip)
        End Sub

        Friend Shared Sub SetCopyOrderNoMenuItem(e As Object, o As Object)
            CType(e, MainForm).复制单号ToolStripMenuItem = CType(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetToolStripSeparator2(e As Object, o As Object)
            CType(e, MainForm).ToolStripSeparator2 = CType(o, ToolStripSeparator)
        End Sub

        Friend Shared Sub SetEditMenuItem(e As Object, o As Object)
            CType(e, MainForm).修改ToolStripMenuItem = CType(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetToolStripSeparator1(e As Object, o As Object)
            CType(e, MainForm).ToolStripSeparator1 = CType(o, ToolStripSeparator)
        End Sub

        Friend Shared Sub SetDeleteMenuItem(e As Object, o As Object)
            CType(e, MainForm).删除ToolStripMenuItem = CType(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetSelectAllMenuItem1(e As Object, o As Object)
            CType(e, MainForm).全选ToolStripMenuItem1 = CType(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetDeleteMenuItem1(e As Object, o As Object)
            CType(e, MainForm).删除ToolStripMenuItem1 = CType(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetPanel5(e As Object, o As Object)
            CType(e, MainForm).Panel5 = CType(o, Panel)
        End Sub

        Friend Shared Sub SetLabel4(e As Object, o As Object)
            CType(e, MainForm).Label4 = CType(o, Label)
        End Sub

        Friend Shared Sub SetLabel3(e As Object, o As Object)
            CType(e, MainForm).Label3 = CType(o, Label)
        End Sub

        Friend Shared Sub SetButton5(e As Object, o As Object)
            CType(e, MainForm).Button5 = CType(o, Button)
        End Sub

        Friend Shared Sub SetLabel9(e As Object, o As Object)
            CType(e, MainForm).Label9 = CType(o, Label)
        End Sub

        Friend Shared Sub SetLabel6(e As Object, o As Object)
            CType(e, MainForm).Label6 = CType(o, Label)
        End Sub

        Friend Shared Sub SetButton1(e As Object, o As Object)
            CType(e, MainForm).Button1 = CType(o, Button)
        End Sub

        Friend Shared Sub SetDateTimePicker3(e As Object, o As Object)
            CType(e, MainForm).DateTimePicker3 = CType(o, DateTimePicker)
        End Sub

        Friend Shared Sub SetDateTimePicker2(e As Object, o As Object)
            CType(e, MainForm).DateTimePicker2 = CType(o, DateTimePicker)
        End Sub

        Friend Shared Sub SetToolStripSeparator4(e As Object, o As Object)
            CType(e, MainForm).ToolStripSeparator4 = CType(o, ToolStripSeparator)
        End Sub

        Friend Shared Sub SetPanel6(e As Object, o As Object)
            CType(e, MainForm).Panel6 = CType(o, Panel)
        End Sub

        Friend Shared Sub SetButton4(e As Object, o As Object)
            CType(e, MainForm).Button4 = CType(o, Button)
        End Sub

        Friend Shared Sub SetButton3(e As Object, o As Object)
            CType(e, MainForm).Button3 = CType(o, Button)
        End Sub

        Friend Shared Sub SetTextBox2(e As Object, o As Object)
            CType(e, MainForm).TextBox2 = CType(o, TextBox)
        End Sub

        Friend Shared Sub InitializeContextMenuStrip(e As Object, o As Object)
            ' Assigns the GridContextMenu field directly, whereas InitializeMenuStrip below hands
            ' its menu to SetContextMenuStrip2, so the two helpers store different menus.
            CType(e, MainForm).GridContextMenu = CType(o, ContextMenuStrip)
        End Sub

        Friend Shared Sub SetCutMenuItem1(e As Object, o As Object)
            CType(e, MainForm).剪切ToolStripMenuItem1 = CType(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetCopyMenuItem1(e As Object, o As Object)
            CType(e, MainForm).复制ToolStripMenuItem1 = CType(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetPasteMenuItem1(e As Object, o As Object)
            CType(e, MainForm).粘贴ToolStripMenuItem1 = CType(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetLabel2(e As Object, o As Object)
            CType(e, MainForm).Label2 = CType(o, Label)
        End Sub

        Friend Shared Sub SetButton2(e As Object, o As Object)
            CType(e, MainForm).Button2 = CType(o, Button)
        End Sub

        Friend Shared Sub SetTextBox1(e As Object, o As Object)
            CType(e, MainForm).TextBox1 = CType(o, TextBox)
        End Sub

        Friend Shared Sub SetLabel1(e As Object, o As Object)
            CType(e, MainForm).Label1 = CType(o, Label)
        End Sub

        Friend Shared Sub SetSplitter2(e As Object, o As Object)
            CType(e, MainForm).Splitter2 = CType(o, Splitter)
        End Sub

        Friend Shared Sub SetDataGridView2(e As Object, o As Object)
            CType(e, MainForm).DataGridView2 = CType(o, DataGridView)
        End Sub

        Friend Shared Sub InitializeMenuStrip(e As Object, o As Object)
            CType(e, MainForm).SetContextMenuStrip2(CType(o, ContextMenuStrip))
        End Sub

        Friend Shared Sub SetToolStripMenuItem1(e As Object, o As Object)
            CType(e, MainForm).ToolStripMenuItem1 = CType(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetToolStripSeparator3(e As Object, o As Object)
            CType(e, MainForm).ToolStripSeparator3 = CType(o, ToolStripSeparator)
        End Sub

        Friend Shared Sub SetClearBillStatusMenuItem(e As Object, o As Object)
            CType(e, MainForm).清除账单状态ToolStripMenuItem = CType(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetPanel1(e As Object, o As Object)
            CType(e, MainForm).Panel1 = CType(o, Panel)
        End Sub

        Friend Shared Sub SetSplitter1(e As Object, o As Object)
            CType(e, MainForm).Splitter1 = CType(o, Splitter)
        End Sub

        Friend Shared Sub InitializeWorkerA(e As Object, o As Object)
            ' InitializeWorkerA to D map to SetBackgroundWorker5, 2, 1 and 3, in that order, so
            ' the letter does not give the worker number.
            CType(e, MainForm).SetBackgroundWorker5(CType(o, System.ComponentModel.BackgroundWorker))
        End Sub

        Friend Shared Sub InitializeWorkerB(e As Object, o As Object)
            CType(e, MainForm).SetBackgroundWorker2(CType(o, System.ComponentModel.BackgroundWorker))
        End Sub

        Friend Shared Sub InitializeWorkerC(e As Object, o As Object)
            CType(e, MainForm).SetBackgroundWorker1(CType(o, System.ComponentModel.BackgroundWorker))
        End Sub

        Friend Shared Sub InitializeWorkerD(e As Object, o As Object)
            CType(e, MainForm).SetBackgroundWorker3(CType(o, System.ComponentModel.BackgroundWorker))
        End Sub

        Friend Shared Sub SetPanel3(e As Object, o As Object)
            CType(e, MainForm).Panel3 = CType(o, Panel)
        End Sub

        Friend Shared Sub SetListView1(e As Object, o As Object)
            CType(e, MainForm).ListView1 = CType(o, ListView)
        End Sub

        Friend Shared Sub InitializeColumnA(e As Object, o As Object)
            ' InitializeColumnA to E map in order to SetColumnHeader1 to 5, which fixes the five
            ' column positions the completion handler fills.
            CType(e, MainForm).SetColumnHeader1(CType(o, ColumnHeader))
        End Sub

        Friend Shared Sub InitializeColumnB(e As Object, o As Object)
            CType(e, MainForm).SetColumnHeader2(CType(o, ColumnHeader))
        End Sub

        Friend Shared Sub InitializeColumnC(e As Object, o As Object)
            CType(e, MainForm).SetColumnHeader3(CType(o, ColumnHeader))
        End Sub

        Friend Shared Sub InitializeColumnD(e As Object, o As Object)
            CType(e, MainForm).SetColumnHeader4(CType(o, ColumnHeader))
        End Sub

        Friend Shared Sub InitializeColumnE(e As Object, o As Object)
            CType(e, MainForm).SetColumnHeader5(CType(o, ColumnHeader))
        End Sub

        Friend Shared Sub SetPanel7(e As Object, o As Object)
            CType(e, MainForm).Panel7 = CType(o, Panel)
        End Sub

        Friend Shared Sub SetLinkLabel3(e As Object, o As Object)
            CType(e, MainForm).LinkLabel3 = CType(o, LinkLabel)
        End Sub

        Friend Shared Sub SetLinkLabel2(e As Object, o As Object)
            CType(e, MainForm).LinkLabel2 = CType(o, LinkLabel)
        End Sub

        Friend Shared Sub SetLinkLabel1(e As Object, o As Object)
            CType(e, MainForm).LinkLabel1 = CType(o, LinkLabel)
        End Sub

        Friend Shared Sub SetTextBox3(e As Object, o As Object)
            CType(e, MainForm).TextBox3 = CType(o, TextBox)
        End Sub

        Friend Shared Sub SetMyProgress1(e As Object, o As Object)
            ' The cast target is Global.Utilities2.ProgressIndicator, so any other progress
            ' control fails the cast.
            CType(e, MainForm).MyProgress1 = CType(o, Global.Utilities2.ProgressIndicator)
        End Sub

        Friend Shared Function GetDataGridView1(e As Object) As Object
            ' The getters return the stored field typed as Object, so callers must cast again. A
            ' field that has not yet been set comes back as Nothing.
            Return CType(e, MainForm).DataGridView1
        End Function

        Friend Shared Sub BeginInitComponent(e As Object)
            ' BeginInit must be matched by a later EndInit on the same component.
            CType(e, System.ComponentModel.ISupportInitialize).BeginInit()
        End Sub

        Friend Shared Function GetContextMenuStrip1(e As Object) As Object
            Return CType(e, MainForm).ContextMenuStrip1
        End Function

        Friend Shared Sub SuspendControlLayout(e As Object)
            ' SuspendLayout calls are counted, so each one needs its own ResumeLayout before the
            ' control lays out again.
            CType(e, Control).SuspendLayout()
        End Sub

        Friend Shared Function GetPanel5(e As Object) As Object
            Return CType(e, MainForm).Panel5
        End Function

        Friend Shared Function GetPanel6(e As Object) As Object
            Return CType(e, MainForm).Panel6
        End Function

        Friend Shared Function GetNamedControlA(e As Object) As Object
            Return CType(e, MainForm).GetControlA()
        End Function

        Friend Shared Function GetDataGridView2(e As Object) As Object
            Return CType(e, MainForm).DataGridView2
        End Function

        Friend Shared Function GetNamedControlB(e As Object) As Object
            Return CType(e, MainForm).GetContextMenuStrip2()
        End Function

        Friend Shared Function GetPanel1(e As Object) As Object
            Return CType(e, MainForm).Panel1
        End Function

        Friend Shared Function GetPanel3(e As Object) As Object
            Return CType(e, MainForm).Panel3
        End Function

        Friend Shared Function GetPanel7(e As Object) As Object
            Return CType(e, MainForm).Panel7
        End Function

        Friend Shared Sub SetAllowUserToAddRows(e As Object, o As Boolean)
            ' Each of the three AllowUserTo setters changes one grid flag; setting
            ' AllowUserToAddRows to False removes the grid's blank new-row line.
            CType(e, DataGridView).AllowUserToAddRows = o
        End Sub

        Friend Shared Sub SetAllowUserToDeleteRows(e As Object, o As Boolean)
            CType(e, DataGridView).AllowUserToDeleteRows = o
        End Sub

        Friend Shared Sub SetAllowUserToResizeRows(e As Object, o As Boolean)
            CType(e, DataGridView).AllowUserToResizeRows = o
        End Sub

        Friend Shared Function CreateColor(e As Integer, o As Integer, blue As Integer) As Color
            ' The three-argument FromArgb gives an opaque colour with alpha 255. Each component
            ' must lie between 0 and 255, so CreateColor(224, 224, 224) works and a 256 throws
            ' ArgumentException.
            Return Color.FromArgb(e, o, blue)
        End Function

        Friend Shared Sub SetCellStyleBackColor(e As Object, o As Color)
            CType(e, DataGridViewCellStyle).BackColor = o
        End Sub

        Friend Shared Sub SetAlternatingRowsDefaultCellStyle(e As Object, o As Object)
            ' The alternating style applies to odd-indexed rows, meaning the second, fourth and so
            ' on, layered over the grid's default row style.
            CType(e, DataGridView).AlternatingRowsDefaultCellStyle = CType(o, DataGridViewCellStyle)
        End Sub

        Friend Shared Function GetWhiteColor() As Color
            Return Color.White
        End Function

        Friend Shared Sub SetBackgroundColor(e As Object, o As Color)
            CType(e, DataGridView).BackgroundColor = o
        End Sub

        Friend Shared Sub SetBorderStyle(e As Object, o As System.Windows.Forms.BorderStyle)
            CType(e, DataGridView).BorderStyle = o
        End Sub

        Friend Shared Sub SetClipboardCopyMode(e As Object, o As DataGridViewClipboardCopyMode)
            CType(e, DataGridView).ClipboardCopyMode = o
        End Sub

        Friend Shared Sub SetColumnHeadersHeight(e As Object, o As Integer)
            CType(e, DataGridView).ColumnHeadersHeight = o
        End Sub

        Friend Shared Sub SetColumnHeadersHeightSizeMode(e As Object, o As DataGridViewColumnHeadersHeightSizeMode)
            CType(e, DataGridView).ColumnHeadersHeightSizeMode = o
        End Sub

        Friend Shared Sub SetContextMenuStrip(e As Object, o As Object)
            ' Works on any Control, not only grids; passing Nothing removes the control's context
            ' menu.
            CType(e, Control).ContextMenuStrip = CType(o, ContextMenuStrip)
        End Sub

        Friend Shared Sub SetDock(e As Object, o As DockStyle)
            ' Docked siblings are laid out by z-order, so the order controls sit in their parent
            ' decides which one claims an edge first.
            CType(e, Control).Dock = o
        End Sub

        Friend Shared Function GetGradientActiveCaptionColor() As Color
            ' SystemColors values follow the current Windows colour scheme rather than a fixed
            ' colour, unlike GetWhiteColor.
            Return SystemColors.GradientActiveCaption
        End Function

    End Class
End Namespace
